Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' Hotel.exe /eload CLAVE=valor ... writes the server data (Center\eLoad.ini beside the
        ''' program) with one company block and ends without opening a window: the values of a
        ''' first start, changed by the pairs given, with the keys of the file (SERVER, DBASE,
        ''' PATH4, UDBMN, PSDBM, NAME, PATH1, ...). User and password are ciphered as the dialog
        ''' Datos del Servidor does. Exit code 0 when written, 1 when not, 2 for an unknown key.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count = 0 OrElse e.CommandLine(0).ToLower <> "/eload" Then Exit Sub
            e.Cancel = True
            RutaLocal.Length = 0
            RutaLocal.Append(Info.DirectoryPath)
            If Strings.Right(RutaLocal.ToString, 1) <> "\" Then RutaLocal.Append("\")
            Dim datos As Dictionary(Of String, String) = ConfRut.DatosPorDefecto(RutaLocal.ToString)
            For i As Integer = 1 To e.CommandLine.Count - 1
                Dim par As String = e.CommandLine(i)
                Dim igual As Integer = InStr(par, "=")
                Dim clave As String = If(igual > 1, UCase(Strings.Left(par, igual - 1)), "")
                If Not datos.ContainsKey(clave) Then
                    Console.Error.WriteLine("Clave desconocida: " & par)
                    Environment.ExitCode = 2
                    Exit Sub
                End If
                datos(clave) = Mid(par, igual + 1)
            Next
            If ConfRut.GuardarDatosServidor(ConfRut.ArchivoDatos(), New List(Of Dictionary(Of String, String)) From {datos}) Then
                ConfRut.CrearCarpetasEmpresa(datos)
                Console.WriteLine(ConfRut.ArchivoDatos())
                Environment.ExitCode = 0
            Else
                Console.Error.WriteLine("No se pudo escribir " & ConfRut.ArchivoDatos())
                Environment.ExitCode = 1
            End If
        End Sub
    End Class
End Namespace
