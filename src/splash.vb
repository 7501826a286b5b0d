' Runs the start-up sequence when the splash form is first shown, reporting each stage through two
' labels before opening Main. The sequence resolves local and MySQL paths, checks for a second
' running copy, then checks the database version, setup values, local configuration and licence,
' in that order. Each stage depends on the globals set by the earlier ones. A failed database
' check or setup load ends the process instead of continuing.
Imports System.Threading
Public NotInheritable Class splash
    Private Sub App_Previntanc()
        ' When several instances are allowed, only the Windows user name is recorded and the
        ' duplicate check is skipped.
        If NroInstancias Then
            'no hay problema,cada instancia tiene su DLL y es de diferente programa
            UsuarioWin = Environment.UserName.ToString()
            Exit Sub
        End If
        Dim instancias() As Process = Process.GetProcessesByName(Application.ProductName.ToString)
        ' The list includes this process, so more than one entry means another copy is already
        ' running.
        If instancias.Length > 1 Then
            MsgBox("Ya se está ejecutando una instancia de Sistemas DordaBex - Hotel ", MsgBoxStyle.Information + MsgBoxStyle.SystemModal, "Sistemas DordaBex - Hotel ")
            Application.Exit()
            End
        End If
    End Sub

    Private Sub Mustradatos(etitulo As String, eexplica As String, tim1 As Integer)
        lbltitle.Text = etitulo
        lblexplica.Text = eexplica
        Me.Refresh()
        ' Sleeps on the UI thread, so each stage stays visible for the given milliseconds after
        ' the forced repaint.
        System.Threading.Thread.Sleep(tim1)
    End Sub

    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblVersion.Text = "Versión: 1.0.29"
        lblCopyright.Text = "© 2025 Sistemas DordaBex. Reservados todos los derechos"

    End Sub

    Private Sub Ifail()
        Dim edatosysD3Minimo As New ParamOnlyDordaBex
        If edatosysD3Minimo.YesIniciarParamDataD3All(RifEmpresa.ToString, False) Then
            lblstuck.Text = NombreEmpresa.ToString
            lblfecha.Text = "¡Licencia Activada!"
            Mustradatos("Licencia Validada", "Revisado Satisfactoriamente!....", 20)
        Else
            lblstuck.Text = "Licencia sin Activar"
            lblfecha.Text = "¡DEMO!"
            Mustradatos("Licencia sin Validar", "Modo demostrativo!....", 20)
        End If
    End Sub

    Private Sub SIniciar()
        ' Clears the shared builder so that repeated calls do not append a second path.
        RutaLocal.Length = 0
        RutaLocal.Append(My.Application.Info.DirectoryPath)
        ' Guarantees a trailing backslash so that file names can be appended directly.
        If Microsoft.VisualBasic.Strings.Right(RutaLocal.ToString, 1) <> "\" Then RutaLocal.Append("\")
        YoSoy = Microsoft.VisualBasic.Strings.Left(My.Computer.Name.ToUpper(), 50)   'ponerle solo 50 caracteres, no más
        RutaMysqlS.Length = 0
        ' Dropping " (x86)" makes a 32-bit process search "C:\Program Files\MySQL\" rather than
        ' "C:\Program Files (x86)\MySQL\".
        RutaMysqlS.Append(ApropiateMysqlVersions(Replace(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, " (x86)", "") + "\MySQL\"))
        If Not LeerInicio() Then
            ' Hides the splash while the modal configuration dialog collects the missing start-up
            ' settings.
            Me.Visible = False
            ConfRut.btnexit.Text = "Salir"
            ConfRut.ShowDialog()
            Me.Visible = True
        End If
    End Sub

    Private Sub splash_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Aqui ocurre todo
        Me.Refresh()
        Mustradatos("Abriendo Configuración de Punto", "Iniciando....>", 100)
        SIniciar()
        Mustradatos("Iniciando Verificación de Instancia", "Revisando....>", 200)
        App_Previntanc()
        Mustradatos("Probando Base de Datos", "Iniciando....>", 100)
        Mustradatos("Validando Base de Datos", "Conectando e Iniciando....>", 100)
        ' The licence check runs only after the database and setup values are loaded.
        If VerificarVerDB() Then
            Mustradatos("Preparando Servidor", "Iniciando....>", 100)
            If CargarSetupValues() Then
                Mustradatos("Cargando Configuración Local", "Iniciando Configuración....>", 100)
                CONF_LOCAL_open()
                Mustradatos("Revisando Licenciamiento", "Chequeando....>", 200)
                Ifail()
                Main.Show()
            Else
                MsgBox("¡Existe un error en la tabla principal de la base de Datos!", MsgBoxStyle.Exclamation, "Verifique la versión de la base de datos")
                End
            End If
        Else
            Mustradatos("Cancelando Requerimiento de Servidor", "Reintentando....>", 100)
            End
        End If
    End Sub
End Class
