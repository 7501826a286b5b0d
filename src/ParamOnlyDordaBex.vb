Imports LicenciasDordaBex

''' <summary>
''' The program's licence. A copy is activated for a company (its RIF) on a workstation by a key
''' that the vendor's licence server accepts; the activation is kept, ciphered, in
''' Center\Licencia{RIF}.act beside the program, and the server confirms it again at every start.
''' Without an activation the server confirms, the program works in its demo mode (Ltrue False).
''' </summary>
Public Class ParamOnlyDordaBex

    ''' <summary>
    ''' Checks the activation of the company rif on this workstation and sets Ltrue to the result.
    ''' With avisar, a copy that is not activated says so (the splash shows it by itself).
    ''' </summary>
    Friend Function YesIniciarParamDataD3All(ByVal rif As String, ByVal avisar As Boolean) As Boolean
        Ltrue = False
        Dim registro() As String = LeerActivacion(rif)
        If registro IsNot Nothing AndAlso registro(0) = rif AndAlso registro(1) = YoSoy Then
            Dim servidor As New ServidorLicencias
            If servidor.ValidarActivacion(rif, YoSoy, registro(2)) Then Ltrue = True
        End If
        If Not Ltrue And avisar Then
            MsgBox("¡Licencia sin Activar para " & NombreEmpresa.ToString & "!" & vbCrLf & "El programa trabaja en modo demostrativo.", MsgBoxStyle.Exclamation, "Licencia sin Validar")
        End If
        Return Ltrue
    End Function

    ''' <summary>
    ''' Activates the company rif on this workstation with clave when the licence server accepts
    ''' it, and keeps the activation. False, and nothing kept, when the server refuses it.
    ''' </summary>
    Friend Function ActivarLicencia(ByVal rif As String, ByVal clave As String) As Boolean
        Dim servidor As New ServidorLicencias
        If Not servidor.ValidarActivacion(rif, YoSoy, clave) Then Return False
        Dim cifrado As New Correo
        Try
            IO.Directory.CreateDirectory(RutaLocal.ToString & "Center\")
            IO.File.WriteAllText(ArchivoLicencia(rif, "act"), cifrado.EncriptarCadena(rif & vbTab & YoSoy & vbTab & clave))
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando activación")
            Return False
        End Try
        Ltrue = True
        Return True
    End Function

    ''' <summary>
    ''' RIF, workstation and key of the kept activation of rif, or Nothing when there is none.
    ''' </summary>
    Private Function LeerActivacion(ByVal rif As String) As String()
        Dim archivo As String = ArchivoLicencia(rif, "act")
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return Nothing
        Try
            Dim cifrado As New Correo
            Dim partes() As String = Split(cifrado.DesEncriptarCadena(IO.File.ReadAllText(archivo).Trim), vbTab)
            If UBound(partes) < 2 Then Return Nothing
            Return partes
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The file of a licence record of rif beside the program: Center\Licencia{RIF}.{extension},
    ''' with only the letters and digits of the RIF.
    ''' </summary>
    Friend Shared Function ArchivoLicencia(ByVal rif As String, ByVal extension As String) As String
        Return RutaLocal.ToString & "Center\Licencia" & System.Text.RegularExpressions.Regex.Replace(If(rif, ""), "[^A-Za-z0-9]", "") & "." & extension
    End Function
End Class
