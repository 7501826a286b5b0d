' Stand-in for the vendor's licence server, which activates a copy of the program for a company
' (its RIF and workstation) and accepts the support partners' keys. That server cannot be reached
' from here, so this stand-in refuses every request: no activation key and no partner key is
' ever accepted, and the program stays in its demo mode.
Namespace LicenciasDordaBex
    Public Class ServidorLicencias

        ''' <summary>
        ''' Whether the key activates the program for this company and workstation. Always False.
        ''' </summary>
        Public Function ValidarActivacion(ByVal rif As String, ByVal equipo As String, ByVal clave As String) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Whether the key is a support partner's key. Always False.
        ''' </summary>
        Public Function ValidarSocio(ByVal rif As String, ByVal clave As String) As Boolean
            Return False
        End Function
    End Class
End Namespace
