''' <summary>
''' Server data of the program (menu "Datos del Servidor", and the first start when there is no
''' settings file): server, company, database name and number, database user and password, and
''' the folders. They are kept in Center\eLoad.ini beside the program, one block a company, in
''' the form LeerInicio reads; the database user and password are ciphered with Correo.
''' With the title "Agregar Nueva Sede" (Setup) the dialog adds a company instead of changing
''' the one in use.
''' </summary>
Public Class ConfRut

    ' The lines of a block in the order LeerInicio reads them: the name of the company, the
    ' server type (2 remote), the server, the database name, its password, the main, backup and
    ' MySQL folders, the preferred mark (1 is the company in use), the database number, the
    ' company folder number (Sede{n}), the cloud folder, several instances (1 allowed), the
    ' database user and password and a free field.
    Private Shared ReadOnly Claves() As String = {"NAME", "TYPE", "SERVER", "DBASE", "PASSDB", "PATH1", "PATH2", "PATH3",
                                                  "PREF", "PATH4", "PATH5", "PATH6", "TASK", "UDBMN", "PSDBM", "PDFRE"}
    Private Shared ReadOnly Cifradas() As String = {"PASSDB", "UDBMN", "PSDBM"}
    Private Const TituloNueva As String = "Agregar Nueva Sede"
    Private Const TituloDatos As String = "Datos del Servidor"

    ' PDFRE is not on the screen and is kept as it was.
    Private Libre As String = ""

#Region "Archivo de datos del servidor"
    ''' <summary>
    ''' The settings file beside the program (RutaLocal must be set).
    ''' </summary>
    Friend Shared Function ArchivoDatos() As String
        Return RutaLocal.ToString & Tnfileinfo
    End Function

    ''' <summary>
    ''' The values of a first start in the program's folder rutaPrograma (ending in a separator):
    ''' this machine's server, database DORDABEX_HOTL number 1, company folder Sede1, the main
    ''' folder the program's own, backups in its Backup folder. User and password are empty.
    ''' </summary>
    Public Shared Function DatosPorDefecto(ByVal rutaPrograma As String) As Dictionary(Of String, String)
        Dim datos As New Dictionary(Of String, String)
        For Each clave As String In Claves
            datos(clave) = ""
        Next
        datos("TYPE") = "1"
        datos("SERVER") = "localhost"
        datos("DBASE") = TnDaBas
        datos("PATH1") = rutaPrograma
        datos("PATH2") = rutaPrograma & "Backup\"
        datos("PATH3") = RutaMysqlS.ToString
        datos("PREF") = "1"
        datos("PATH4") = "1"
        datos("PATH5") = "1"
        datos("TASK") = "0"
        Return datos
    End Function

    ''' <summary>
    ''' The company blocks of the settings file, in file order, with the ciphered values read
    ''' back. An empty list when the file does not exist or cannot be read.
    ''' </summary>
    Public Shared Function LeerDatosServidor(ByVal archivo As String) As List(Of Dictionary(Of String, String))
        Dim bloques As New List(Of Dictionary(Of String, String))
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return bloques
        Dim cifrado As New Correo
        Dim actual As Dictionary(Of String, String) = Nothing
        Dim canal As Integer = FreeFile()
        Try
            FileOpen(canal, archivo, OpenMode.Input)
            Do While Not EOF(canal)
                Dim t As String = Trim(LineInput(canal))
                ' As LeerInicio: comments and blank lines are skipped, "[/EMP]" ends a block and
                ' every other line loses its first character.
                If t = "" Or Strings.Left(t, 2) = "//" Then Continue Do
                If t = "[/EMP]" Then
                    If actual IsNot Nothing Then bloques.Add(actual)
                    actual = Nothing
                    Continue Do
                End If
                Dim s As String = Mid(t, 2)
                If actual Is Nothing Then
                    actual = New Dictionary(Of String, String)
                    For Each clave As String In Claves
                        actual(clave) = ""
                    Next
                End If
                Dim igual As Integer = InStr(s, "=")
                If igual > 1 Then
                    Dim clave As String = Strings.Left(s, igual - 1)
                    Dim valor As String = Mid(s, igual + 1)
                    If Array.IndexOf(Cifradas, clave) >= 0 Then valor = cifrado.DesEncriptarCadena(valor)
                    actual(clave) = valor
                End If
            Loop
            FileClose(canal)
        Catch ex As Exception
            FileClose(canal)
            Return New List(Of Dictionary(Of String, String))
        End Try
        Return bloques
    End Function

    ''' <summary>
    ''' Writes the settings file with these company blocks, making its folder when missing. The
    ''' database password and user are ciphered with Correo; missing values are written empty.
    ''' </summary>
    Public Shared Function GuardarDatosServidor(ByVal archivo As String, ByVal bloques As List(Of Dictionary(Of String, String))) As Boolean
        Dim cifrado As New Correo
        Dim canal As Integer = FreeFile()
        Try
            Dim corte As Integer = Math.Max(archivo.LastIndexOf("\"c), archivo.LastIndexOf("/"c))
            If corte > 0 Then IO.Directory.CreateDirectory(archivo.Substring(0, corte))
            FileOpen(canal, archivo, OpenMode.Output)
            PrintLine(canal, "// " & SoftName & "- Datos del Servidor")
            For Each bloque As Dictionary(Of String, String) In bloques
                PrintLine(canal, "[EMP]")
                For Each clave As String In Claves
                    Dim valor As String = ""
                    If bloque.ContainsKey(clave) AndAlso bloque(clave) IsNot Nothing Then valor = bloque(clave)
                    If Array.IndexOf(Cifradas, clave) >= 0 Then valor = cifrado.EncriptarCadena(valor)
                    PrintLine(canal, "*" & clave & "=" & valor)
                Next
                PrintLine(canal, "[/EMP]")
            Next
            FileClose(canal)
            Return True
        Catch ex As Exception
            FileClose(canal)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The block LeerInicio uses: the last one marked preferred, else the first; -1 when none.
    ''' </summary>
    Friend Shared Function BloqueEnUso(ByVal bloques As List(Of Dictionary(Of String, String))) As Integer
        If bloques.Count = 0 Then Return -1
        Dim elegido As Integer = 0
        For i As Integer = 0 To bloques.Count - 1
            If Val(bloques(i)("PREF")) = 1 Then elegido = i
        Next
        Return elegido
    End Function

    ''' <summary>
    ''' Makes the folders of the company (Sede{n}) under the main folder and, when it is another
    ''' one, under the program's folder, where the workstation options are kept.
    ''' </summary>
    Friend Shared Sub CrearCarpetasEmpresa(ByVal datos As Dictionary(Of String, String))
        Dim principal As String = datos("PATH1")
        If Strings.Right(principal, 1) <> "\" And Strings.Right(principal, 1) <> "/" Then principal &= "\"
        Try
            MakeFoldersVersion(principal & TnFold & datos("PATH5"))
            If principal <> RutaLocal.ToString Then MakeFoldersVersion(RutaLocal.ToString & TnFold & datos("PATH5"))
            If datos("PATH2") <> "" Then My.Computer.FileSystem.CreateDirectory(datos("PATH2"))
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Creando carpetas de la empresa")
        End Try
    End Sub
#End Region

#Region "Ventana"
    Private Sub ConfRut_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bloques As List(Of Dictionary(Of String, String)) = LeerDatosServidor(ArchivoDatos())
        Dim enUso As Integer = BloqueEnUso(bloques)
        Dim datos As Dictionary(Of String, String) = DatosPorDefecto(RutaLocal.ToString)
        If Me.Text = TituloNueva Then
            ' A new company on the same server and folders, with the next numbers.
            If enUso >= 0 Then
                For Each clave As String In {"TYPE", "SERVER", "DBASE", "PATH1", "PATH2", "PATH3", "UDBMN", "PSDBM", "PASSDB"}
                    datos(clave) = bloques(enUso)(clave)
                Next
            End If
            datos("PATH4") = CStr(bloques.Count + 1)
            datos("PATH5") = CStr(bloques.Count + 1)
        ElseIf enUso >= 0 Then
            datos = bloques(enUso)
        End If
        Mostrar(datos)
    End Sub

    Private Sub Mostrar(ByVal datos As Dictionary(Of String, String))
        txtnombre.Text = datos("NAME")
        txtservidor.Text = datos("SERVER")
        chkremoto.Checked = Val(datos("TYPE")) = 2
        txtbase.Text = datos("DBASE")
        txtnumero.Text = datos("PATH4")
        txtusuario.Text = datos("UDBMN")
        txtclave.Text = datos("PSDBM")
        txtrutamain.Text = datos("PATH1")
        txtrutabackup.Text = datos("PATH2")
        txtrutamysql.Text = datos("PATH3")
        txtsede.Text = datos("PATH5")
        txtnube.Text = datos("PATH6")
        chkinstancias.Checked = Val(datos("TASK")) > 0
        Libre = datos("PDFRE")
    End Sub

    Private Function Leer() As Dictionary(Of String, String)
        Dim datos As New Dictionary(Of String, String)
        datos("NAME") = Trim(txtnombre.Text)
        datos("TYPE") = If(chkremoto.Checked, "2", "1")
        datos("SERVER") = Trim(txtservidor.Text)
        datos("DBASE") = Trim(txtbase.Text)
        datos("PASSDB") = txtclave.Text
        datos("PATH1") = Trim(txtrutamain.Text)
        datos("PATH2") = Trim(txtrutabackup.Text)
        datos("PATH3") = Trim(txtrutamysql.Text)
        datos("PREF") = "1"
        datos("PATH4") = Trim(txtnumero.Text)
        datos("PATH5") = Trim(txtsede.Text)
        datos("PATH6") = Trim(txtnube.Text)
        datos("TASK") = If(chkinstancias.Checked, "1", "0")
        datos("UDBMN") = Trim(txtusuario.Text)
        datos("PSDBM") = txtclave.Text
        datos("PDFRE") = Libre
        Return datos
    End Function

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If Trim(txtservidor.Text) = "" Or Trim(txtbase.Text) = "" Or Trim(txtrutamain.Text) = "" Then
            MsgBox("¡Escriba el servidor, la base de datos y la carpeta principal!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim datos As Dictionary(Of String, String) = Leer()
        Dim bloques As List(Of Dictionary(Of String, String)) = LeerDatosServidor(ArchivoDatos())
        Dim nueva As Boolean = Me.Text = TituloNueva
        If nueva Then
            datos("PREF") = "0"
            bloques.Add(datos)
        Else
            Dim enUso As Integer = BloqueEnUso(bloques)
            If enUso < 0 Then
                bloques.Add(datos)
            Else
                bloques(enUso) = datos
            End If
        End If
        If Not GuardarDatosServidor(ArchivoDatos(), bloques) Then
            MsgBox("¡No se pudieron guardar los datos del servidor!" & vbCrLf & ArchivoDatos(), MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If
        CrearCarpetasEmpresa(datos)
        If nueva Then
            MsgBox("¡Nueva sede agregada!" & vbCrLf & "Selecciónela en Selección de Empresa.", MsgBoxStyle.Information, Me.Text)
        ElseIf btnexit.Text = "Salir" Then
            ' First start: the start goes on with these data.
            LeerInicio()
        Else
            MsgBox("¡Datos del servidor almacenados!" & vbCrLf & "Se aplicarán al iniciar el programa de nuevo.", MsgBoxStyle.Information, Me.Text)
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' "Salir" (the first start, set by the splash) ends the program; "Cerrar" closes the dialog.
    ''' </summary>
    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        If btnexit.Text = "Salir" Then
            End
        End If
        Me.Close()
    End Sub

    Private Sub ConfRut_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The dialog is opened again from other places with its usual title and button.
        Me.Text = TituloDatos
        btnexit.Text = "Cerrar"
    End Sub
#End Region

End Class
