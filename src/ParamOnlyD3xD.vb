''' <summary>
''' Support actions on the licence records of this workstation (Setup, "quitar activación"): the
''' activation of a company (Center\Licencia{RIF}.act) and its 30-day demo record
''' (Center\Licencia{RIF}.d30).
''' </summary>
Public Class ParamOnlyD3xD

    ''' <summary>
    ''' Removes the activation of the company rif from this workstation; True when one was removed.
    ''' The program is in demo mode from then on.
    ''' </summary>
    Friend Function DeleteActMain(ByVal rif As String) As Boolean
        Ltrue = False
        Return Borrar(ParamOnlyDordaBex.ArchivoLicencia(rif, "act"))
    End Function

    ''' <summary>
    ''' Removes the 30-day demo record of the company rif; True when one was removed.
    ''' </summary>
    Friend Function DeleteDemThirtyMain(ByVal rif As String) As Boolean
        Return Borrar(ParamOnlyDordaBex.ArchivoLicencia(rif, "d30"))
    End Function

    Private Function Borrar(ByVal archivo As String) As Boolean
        If Not My.Computer.FileSystem.FileExists(archivo) Then Return False
        Try
            My.Computer.FileSystem.DeleteFile(archivo)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Eliminando registro de licencia")
            Return False
        End Try
    End Function
End Class
