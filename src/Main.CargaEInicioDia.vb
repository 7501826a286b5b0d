' Main window code that loads the hotel system, tracks the state of the business day and runs the
' day-opening routine. The Load handler runs the startup sequence: it loads the day state, hides
' the splash screen, locks or unlocks the system, starts any fiscal printer and runs licence
' checks. UpdateHeres reads the day record from the dailydat table and sets the status label, the
' date label and which of the open and close menus are enabled. mnuvender and mnuabrir then decide
' from those labels what to allow. The clock timer refreshes the display and can start one
' scheduled backup per session, using flags shared with the rest of the program.
Imports MySql.Data.MySqlClient

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set once the scheduled backup has run, so the clock timer does not start it again; nothing
    ''' in this file resets it, so it fires at most once per run.
    ''' </summary>
    Dim YahiceElBackUp As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' TipTon blocks closing while an operation is in progress. Otherwise the user must confirm,
    ''' and if a fiscal printer was started its ports are closed before the form goes away.
    ''' </summary>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If TipTon = True Then
            MsgBox("¡No puede cerrar, hasta finalizar la operación!", MsgBoxStyle.Exclamation, "Salir del Programa")
            e.Cancel = True
        Else
            Dim dato As Short = MsgBox("¿Desea Salir del Programa?", vbQuestion + vbYesNo, "Cerrar Programa")
            ' 6 is the Yes result of MsgBox; any other answer cancels the close.
            If dato = 6 Then

                If Pfiscal Then
                    DisplayLCD(IDpais.ToString & " " & RifEmpresa.ToString, NombreEmpresa.ToString)
                    Dim Pfis As New Fiscales
                    Pfis.Set_CerrarPuertos(ImpFact.ToString)
                End If
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order matters. The day state and labels are loaded before the splash screen closes, and
    ''' the lock decision comes before the licence and company checks. The window title is set last
    ''' so the company name and operator are current.
    ''' </summary>
    Private Sub menumain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Refresh()
        Lblsuc.Text = ""
        MainMenu1.BackColor = MyColorDordaBex
        ToolStrip1.BackColor = MyColorDordaBex
        MyFondoImagen(2)
        LblHora.Text = Format(TimeOfDay, "hh:mm tt")
        LblFecat.Text = Today.Date
        UpdateHeres()
        DisplayLCD(" Ver. 1.0.29", "Sistemas DordaBex - Hotel ")
        Check_()
        ' When the configured MySQL path stops at the bare "\MySQL\" folder, whatever
        ' ApropiateMysqlVersions returns for that path is appended. The backup menu later looks
        ' for mysqldump directly under this path.
        If Strings.Right(RutaMysqlS.ToString, 7) = "\MySQL\" Then
            RutaMysqlS.Append(ApropiateMysqlVersions(RutaMysqlS.ToString))
        End If
        tmrtime.Enabled = True
        splash.Close()
        splash.Dispose()
        HideLMenus(False)
        ' Route and network verification decides whether the system starts unlocked. Only in that
        ' case are the modules checked.
        If VerificarPermisosdeRutasyRed() = True Then
            DeteneryBloquear(False)
            VerificarModulos()
        Else
            DeteneryBloquear(True)
        End If
        ' LoclAllSystesms forces the lock even when verification passed.
        If LoclAllSystesms Then
            DeteneryBloquear(True)
        End If
        ' Any printer name starting with this 16-character prefix is treated as fiscal. Pfiscal is
        ' what FormClosing later checks to close the printer ports.
        If Strings.Left(ImpFact.ToString, 16) = "Impresora Fiscal" Then
            Dim newPF As New Fiscales
            newPF.Set_IniciaPF(ImpFact.ToString)
            Pfiscal = True
        End If
        ' When LdemoX is 2 the menus are limited, and Cobremos and the company dialog are skipped.
        If LdemoX = 2 Then
            LimitedLMenus(False)
        Else
            Cobremos()
            If StartEmpresa Then EmpresaS.ShowDialog()
        End If
        IniciaFlagData()
        ' Only the first 70 characters of the company name go into the title bar.
        Me.Text = "Sistemas DordaBex - Hotel  Ver.  1.0.29  " & Strings.Left(NombreEmpresa.ToString, 70) & ".. Usuario: (" & OperadorDiariodeTurno & ").."
        ' Or does not short-circuit here, so both flags are always evaluated; news is shown if
        ' either condition holds.
        If NotAliniciar = True Or Ltrue = False Then
            Dim newRp As New Espreports
            newRp.RepNoticiasfind()
        End If
        If ModoDeveloper Then
            MsgBox("¡Modo Desarrollador Activado!", MsgBoxStyle.Exclamation, "Programa en Modo de Pruebas")
            Me.Text = "Sistemas DordaBex - Hotel  Ver.  1.0.29  Modo Desarrollador Activado  "
        End If

    End Sub
    ''' <summary>
    ''' "Acerca de.." replaces "Activar Programa" once the program is activated (Ltrue) or running
    ''' with LdemoX = 2.
    ''' </summary>
    Friend Sub Check_()
        If Ltrue = True Or LdemoX = 2 Then
            mnuactivarSofware.Text = "Acerca de.."
        Else
            mnuactivarSofware.Text = "Activar Programa"
        End If
    End Sub
    ''' <summary>
    ''' Shows the current company on lblconfiguration and starts TMRENVOCA at a 100 ms interval with
    ''' Tag 150. Tmrtime_Tick hides the label again once TMRENVOCA has stopped, except in branch
    ''' mode.
    ''' </summary>
    Friend Sub IniciaFlagData()
        TMRENVOCA.Tag = 150
        lblconfiguration.Text = "Empresa Actual: " & Strings.Left(fantasia.ToString, 80)
        TMRENVOCA.Interval = 100

        TMRENVOCA.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads the day state. Every dailydat row with ddecovi = 10 is read; the tag and the date
    ''' label keep the values of the last row. The status stays "Iniciado" unless some row has
    ''' destadodia = 1, which turns it into "Finalizado".
    ''' </summary>
    Friend Sub UpdateHeres()
        ' Connects with the root credentials and a 240-second timeout, so a slow server does not
        ' fail the startup read too early.
        Dim constrw As New MySqlConnectionStringBuilder With {
                    .Server = Ser_localHost,
                    .Database = DBGlobal,
                    .UserID = UserDordaBexRoot,
                    .Password = PassDordaBexRoot,
                    .ConnectionTimeout = 240
}
        Try
            Dim xas As String = "Iniciado"
            Using ConexionS As New MySqlConnection(constrw.ToString)
                ConexionS.Open()
                Dim sqls_ As String = "select * from dailydat where ddecovi=10"
                Dim cmds As MySqlCommand = New MySqlCommand(sqls_, ConexionS)
                Using reader As MySqlDataReader = cmds.ExecuteReader
                    While reader.Read
                        LblHora.Tag = reader.GetString("dotros").Trim
                        Dim customer As Short = reader.GetInt16("destadodia")
                        lblfecaja.Text = FechaFormatedCustomFromYMD(reader.GetDateTime("dfecha1"))
                        If customer = 1 Then
                            xas = "Finalizado"
                        End If
                    End While
                    ConexionS.Close()
                End Using
            End Using

            lblestado.Text = xas
            If Vmonexa1 > 0 Then
                LblVtasades.Text = "Tasa Cambio " & Mone.ToString
                LblTasaMain.Text = My_Formati(Vmonexa1, decTot, 1)
            Else
                LblVtasades.Text = ""
                LblTasaMain.Text = ""
            End If
            ' The status label drives the menus: an open day can only be closed, and a finished
            ' day can only be opened.
            If lblestado.Text = "Iniciado" Then
                mnuabrir.Enabled = False
                mnucerrar.Enabled = True
            Else
                mnuabrir.Enabled = True
                mnucerrar.Enabled = False

            End If
        Catch ex As Exception
            ' Error number 5 shows a connection message and returns with the program still
            ' running. Number 13 is reported as a regional date-format problem. Every error other
            ' than 5 reaches End, which terminates the whole application.
            If Err.Number = 5 Then
                MsgBox("¡Error en la conexión de Base de Datos" & vbCrLf & Err.Description, vbCritical + vbSystemModal, "Error de MySQL Nro. " & Err.Number)
                Exit Sub
            ElseIf Err.Number = 13 Then
                MsgBox("¡La Configuración de Region de Fecha en el Sistema Operativo es incorrecta" & vbCrLf & "¡Debe Personalizar la Fecha en Formato (dd/MM/yyyy)", vbCritical, "Configuración Regional de Fecha")
            Else
                MsgBox("¡Ha ocurrido un Error grave en la estructura básica de la Base de Datos!" & vbCrLf & Err.Description, vbCritical + vbSystemModal, "Error de MySQL Nro. " & Err.Number)
            End If
            End
        End Try
    End Sub


    Private Sub mnusalir_Click(sender As Object, e As System.EventArgs) Handles mnusalir.Click
        Me.Close()
    End Sub

    Private Sub DatosDelServidorToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatosDelServidorToolStripMenuItem.Click
        ' Branches cannot change server data. When mnucaja is visible, access first goes through
        ' Seguro with code 6 instead of opening the dialog directly.
        If soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        ElseIf mnucaja.Visible = True Then
            Seguro(6, "")
            Exit Sub
        End If
        ConfRut.ShowDialog()
    End Sub
    Private Sub UsuariosToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem.Click
        Seguro(3, "")
    End Sub

    ''' <summary>
    ''' Refreshes the clock and date on every tick. When scheduled backups are enabled and none has
    ''' run yet this session, it checks the hour.
    ''' </summary>
    Private Sub Tmrtime_Tick(sender As Object, e As EventArgs) Handles tmrtime.Tick
        LblHora.Text = Format(TimeOfDay, "hh:mm tt")
        LblFecat.Text = Today.Date
        ' In branch mode (soy_sucursal) the company label stays visible even after TMRENVOCA
        ' stops.
        If lblconfiguration.Visible = True And TMRENVOCA.Enabled = False Then
            If soy_sucursal = False Then lblconfiguration.Visible = False
        End If
        If NBackYesHere1 = True Then
            If YahiceElBackUp = False Then
                CompararHorasParaBackup()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the hour is compared. For example, with NBackTimeComp = 14 the first tick between 14:00
    ''' and 14:59 runs the backup, and the flag keeps later ticks from repeating it.
    ''' </summary>
    Private Sub CompararHorasParaBackup()
        ' The formatted "H:mm" text is converted back to a DateTime, which keeps only the time of
        ' day; the hour is the only part used.
        Dim thisInst As DateTime = Format(TimeOfDay, "H:mm")
        Dim datoH As Byte = thisInst.Hour
        If NBackTimeComp = datoH Then
            Module1.MakeAccionBackup(RutaBackup.ToString, DBGlobal, RifEmpresa.ToString)
            YahiceElBackUp = True
        End If
    End Sub
    Private Sub mnuparametros_Click(sender As System.Object, e As System.EventArgs) Handles mnuparametros.Click
        If soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If
        ' The main form counts as one open form, so any count above 1 means another window is
        ' still open.
        Dim miformas As Short = Val(My.Application.OpenForms.Count)
        If miformas > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Ingresar a Configuración!", vbExclamation, "Configuración")
        Else
            Seguro(1, "Configuración general")
            ' HRespA is read right after Seguro as the result of the permission check; the setup
            ' window opens only when it is True.
            If Not HRespA = True Then
                Exit Sub
            End If
            With Setup
                .MdiParent = Me
                .Show()
            End With
        End If
    End Sub
    Private Sub mnusearch_Click(sender As Object, e As EventArgs) Handles mnubuscarproductos.Click
        ' Busqueda is opened in general mode with its add button disabled, as a child window of
        ' this form.
        Busqueda.lblllamada.Text = "General"
        Busqueda.Tladd.Enabled = False
        Busqueda.MdiParent = Me
        Busqueda.TextBox1.Focus()
        Busqueda.Show()
    End Sub

    Private Sub mnusavedcopy_Click(sender As System.Object, e As System.EventArgs) Handles mnusavedcopy.Click
        ' The backup needs mysqldump.exe (mysqldump where the system names it so) directly inside
        ' RutaMysqlS, so that path must end with a backslash.
        If My.Computer.FileSystem.FileExists(RutaMysqlS.ToString & "mysqldump.exe") = False And My.Computer.FileSystem.FileExists(RutaMysqlS.ToString & "mysqldump") = False Then
            MsgBox("¡No existe Acceso a la Carpeta de MySQL Server para realizar copias de seguridad!", vbCritical, "Verifique la ruta de MySQL Server en este equipo")
            MsgBox("¡Ingrese a: Datos del servidor y asegurese de que la ruta de MySQL Server esté Correcta!", vbCritical, "Problemas con la Ruta INEXISTENTE del Servidor")
        Else
            ' Permission code 64 must pass before the backup dialog is shown.
            Seguro(64, "")
            If HRespA = False Then
                Exit Sub
            Else
                backup.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks operators first, then reloads the day state so the date and status labels are current
    ''' before they are tested.
    ''' </summary>
    Private Sub mnuvender_Click(sender As System.Object, e As System.EventArgs) Handles mnuvender.Click
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        UpdateHeres()

        If Me.Text = "Demo - Sistemas DordaBex" And NombreEmpresa.ToString <> "DEMO" Then
            ' End terminates the application when the demo title is shown with a company other
            ' than DEMO.
            MsgBox("¡Se ha Detectado un Intento de Fraude!" & vbCrLf & "¡Debe Activar el Programa, para poder Utilizarlo!", MsgBoxStyle.Critical, "Activar Sistemas DordaBex")
            End
        End If
        ' A program date later than the computer date only shows a warning; the sale window still
        ' opens unless the day is finished.
        If CDate(lblfecaja.Text) > Today.Date Then
            MsgBox("La fecha del programa es: " & lblfecaja.Text & vbCrLf & "Fecha de computador: " & Today.Date & vbCrLf & "¡No se ha finalizado el dia!" & vbCrLf & "fecha de ventas incorrecta", vbExclamation, "No se ha finalizado el dia")
        End If
        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", vbInformation, "Denegado el Acceso")
            UpdateHeres()
            Exit Sub
        End If

        With Lobby
            .MdiParent = Me
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Opens a new business day. Branches and remote companies are refused. All other windows must
    ''' be closed and the user needs claveBeginDay. The stored day must be earlier than today: a
    ''' later date or the same date stops here.
    ''' </summary>
    Private Sub mnuabrir_Click(sender As System.Object, e As System.EventArgs) Handles mnuabrir.Click
        If soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        ElseIf WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If
        ' Reloaded first so the comparison below uses the latest stored date.
        UpdateHeres()
        Dim miformas As Short = Val(My.Application.OpenForms.Count)
        If miformas > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Iniciar el día!", vbExclamation, "Preparando día")
        Else
            If claveBeginDay = False Then
                MsgBox("Función no permitida para: [" & YoSoy & "]", vbExclamation, "Acceso limitado")
                Exit Sub
            End If
            If CDate(EformatTime(lblfecaja.Text)) > Today.Date Then
                MsgBox("No puede Inicar el día  " & Today.Date.ToString("dd/MM/yyyy") & "  ¡Este día es anterior a: " & lblfecaja.Text & vbCrLf & "Verifique la fecha de su computador antes de Iniciar el Día", vbCritical, "Error de inicio de día")
                Exit Sub
            ElseIf CDate(EformatTime(lblfecaja.Text)) = Today.Date Then
                MsgBox("No puede iniciar el día  " & Today.Date.ToString("dd/MM/yyyy") & "  ¡Este día ya existe!", vbCritical, "Error de apertura de Caja")
                Exit Sub
            End If
            Dim LinMont As Integer = 0
            Dim diaCDB As Date = CDate(EformatTime(lblfecaja.Text))
            Dim todayl As Date = Today.Date
            If EnvMail = True And EnvMail1 = True Then
                Dim RepBD As New Espreports
                RepBD.PrepararelCorreoaEnviar(True)
            End If

            ' StarDayInit must succeed before anything else runs. On failure the method returns
            ' while the form is still enabled.
            Dim result__c As Boolean = StarDayInit(Today.Date)
            If result__c = False Then
                MsgBox("Imposible Iniciar el dia", MsgBoxStyle.Exclamation, "Error al ejecutar el Inicio")
                Exit Sub
            End If
            Inst_InicializarEstadisticas(FechaFormatedYMD(Today.Date))
            ' The form stays disabled during all the processing below and is enabled again only at
            ' the end of this method.
            Me.Enabled = False
            MsgBox("¡Por favor, Espere un poquito mientras el sistema Inicia el día y prepara todos los procesos", vbInformation + vbDefaultButton1, "Tenga un poquito de paciencia")
            Dim LAS As Boolean = False
            'inicio de bloque del cambio de mes.
            Dim ICant As Short = 0
            ' Monthly closing runs only when the stored day's month differs from today's. The
            ' period text is the zero-padded month, a hyphen and the year, so month 3 gives "03-"
            ' followed by the year.
            If diaCDB.Month <> Today.Month Then
                ' ICant counts the monthly steps that reported success. The production, management
                ' and monthly inventory steps run only when the inventory report succeeds, and the
                ' services report is not counted.
                If ReportePorDepartamento(Format(diaCDB.Month, "00") & "-" & diaCDB.Year, 0) Then ICant += 1
                If ReportePorDepartamento(Format(diaCDB.Month, "00") & "-" & diaCDB.Year, 2) Then ICant += 1
                If ReportedeInventarios(Format(diaCDB.Month, "00") & "-" & diaCDB.Year, False) Then
                    ReportedeServicios(Format(diaCDB.Month, "00") & "-" & diaCDB.Year)
                    If ReportedeProduccionInventarios(Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then ICant += 1
                    If ReporteGerencialInventarioAll(Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then ICant += 1
                    If IniciarInventarioyServiciosMensual() Then ICant += 1
                End If
                If ReportedeTrasladosRecibido(Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then
                    If IniciarTrasladosRecibidosMensual() Then ICant += 1
                End If
                If ICant > 0 Then
                    MsgBox("¡Se ha Preparado (" & CInt(ICant) & ") del mes satisfactoriamente!", MsgBoxStyle.Information, "Informes mensuales")
                End If
                ' This step runs after the summary message, so its count is not included in it.
                If DefinirReservaComoHIstorica() Then ICant += 1
                ' A month change together with NBackFullYesHere1 requests the full backup dialog
                ' near the end.
                If NBackFullYesHere1 Then LAS = True
            End If
            Dim ActDepI As Integer = 0
            ' Daily reports use the stored day, not today, as day-month-year with zero-padded day
            ' and month.
            If ReportePorDepartDiario(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year, 0) Then
                ActDepI += 1
            End If
            If ReportePorDepartDiario(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year, 2) Then
                ActDepI += 1
            End If
            If ImageFlashInventoryToday(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year, True) Then
                ActDepI += 1
            End If
            If ReporteDevueltos_ProductosVendidosDiario(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then
                ActDepI += 1
            End If
            If ReporteDevueltos_ServiciosVendidosDiario(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then
                ActDepI += 1
            End If
            If ReporteCicloVidaPuestos(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then
                ActDepI += 1
            End If
            If ReportedeServiciosVendidosDiario(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then
                ActDepI += 1
            End If
            ' Today's product and service start data is saved only after the daily products report
            ' succeeds. If saving fails, it is logged through Errores_locales with the current
            ' Err.Number.
            If ReportedeProductosVendidosDiario(Format(diaCDB.Day, "00") & "-" & Format(diaCDB.Month, "00") & "-" & diaCDB.Year) Then
                If IniciarProductosyServiciosHoy() = False Then Errores_locales(Err.Number, "No almacenó la Información de Inicio de productos", "Generando reporte de inventario de vendido hoy")
            End If

            'fin del bloque de cambio de mes
            PausarTodosLosOperadores()
            ' With Hbaldesglose set, every stored itemized scale ticket is deleted when the day
            ' opens.
            If Hbaldesglose = True Then
                Dim ranaz As New TicketCasMy
                If ranaz.PNDBAccess_DELETE_ALLTickets() = True Then
                    MsgBox("Datos historicos de Ticket Desglosado Eliminados", vbInformation, "Historicos vaciados")
                Else
                    MsgBox("No se pudieron eliminar los Ticket Desglosados Registrados en la Balanza", vbExclamation, "Error al limpiar")
                End If
            End If
            If MyCodeCountry = 862 Then
                Dim Pendientes = ListarOrdenesEntregaPorFacturar()
                If Pendientes > 0 Then
                    MessageBox.Show("Existen " & Pendientes & " Documentos pendientes por facturar, Recuerde que debe procesar la facturación de las Ordenes de Entrega antes del fin de mes a fin de evitar reportar tal caso en el informe de auditoría fiscal", "Existen " & Pendientes & " Documentos por Facturar en espera", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If
            If LAS = True Then
                MsgBox("¡Hoy corresponde realizar una copia de seguridad completa!", MsgBoxStyle.Information, "Copia de Seguridad Automatica")
                ' Makes sure the backup path ends with a backslash and disables the restore
                ' option, so the dialog can only create the backup.
                backup.Tx2.Text = RutaBackup.ToString
                If Not Strings.Right(backup.Tx2.Text, 1) = "\" Then
                    backup.Tx2.Text = backup.Tx2.Text & "\"
                End If
                backup.rbrestaura.Enabled = False
                backup.BtnIniciar.Enabled = True
                backup.ShowDialog()
                System.Threading.Thread.Sleep(1000)
            End If
            DisplayLCD(NombreEmpresa.ToString, "** Dia Iniciado **")
            ' Reloaded after the day start so the status reads "Iniciado" and the open and close
            ' menus swap.
            UpdateHeres()
            KIll_CMD_ONLIne()
            MakeAccionBackup("", DBGlobal, RifEmpresa.ToString)
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Ends the current branch session without restarting the program. The company is reloaded only
    ''' when LeerInicio succeeds.
    ''' </summary>
    Private Sub BtnFinSucursal_Click(sender As Object, e As EventArgs) Handles BtnFinSucursal.Click
        'finaliza conexion con la sucursal, sin reiniciar el programa
        Dim rispt As Short = MsgBox("¿Desea finalizar la conexión con la Sucursal?", MsgBoxStyle.Question + vbYesNo, "Finalizar conexión actual")
        ' 7 is the No result of MsgBox.
        If rispt = 7 Then Exit Sub
        'Preparar ventanas con la sucursal
        If LeerInicio() Then
            ReinicioEmpresa()
        End If
        Lblsuc.Text = ""
        BtnFinSucursal.Visible = False
        ' soy_sucursal is cleared after the reload, and IniciaFlagData then shows the restored
        ' company again.
        UpdateHeres()
        soy_sucursal = False
        IniciaFlagData()
    End Sub
End Class
