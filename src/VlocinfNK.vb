''' <summary>
''' Checks that the program may write in its own folder, which it needs to keep its settings and
''' files; Working_Local asks it before anything else.
''' </summary>
Public Class VlocinfNK

    ''' <summary>
    ''' True when a file can be created in and deleted from the program's folder.
    ''' </summary>
    Friend Function CheckRutaWrite() As Boolean
        Dim prueba As String = IO.Path.Combine(Application.StartupPath, "vloc" & Process.GetCurrentProcess.Id & ".tmp")
        Try
            IO.File.WriteAllText(prueba, Now.ToString)
            IO.File.Delete(prueba)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
