''' <summary>
''' Backup and restore of the company database. A backup dumps it into the folder in Tx2 through
''' MakeAccionBackup; a restore loads a dump chosen by the user with the MySQL client of the
''' settings' MySQL folder (or the one on the path), after a confirmation.
''' </summary>
Public Class backup

    Private Sub backup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A path already in Tx2 when the form loads is kept. Only an empty box takes RutaBackup.
        If Tx2.Text = "" Then Tx2.Text = RutaBackup.ToString
        lblestado.Text = ""
    End Sub

    ''' <summary>
    ''' The file box and its button work only while restore is selected.
    ''' </summary>
    Private Sub rbrestaura_CheckedChanged(sender As Object, e As EventArgs) Handles rbrestaura.CheckedChanged
        txtarchivo.Enabled = rbrestaura.Checked
        BtnArchivo.Enabled = rbrestaura.Checked
    End Sub

    Private Sub BtnRuta_Click(sender As Object, e As EventArgs) Handles BtnRuta.Click
        Dim fb As New FolderBrowserDialog
        fb.SelectedPath = Tx2.Text
        If fb.ShowDialog() = DialogResult.OK Then
            Tx2.Text = fb.SelectedPath
            ' A chosen folder always ends with a backslash, so C:\Copias becomes C:\Copias\. A
            ' path typed by hand is left as written.
            If Not Strings.Right(Tx2.Text, 1) = "\" Then Tx2.Text &= "\"
        End If
    End Sub

    Private Sub BtnArchivo_Click(sender As Object, e As EventArgs) Handles BtnArchivo.Click
        Dim od As New OpenFileDialog
        od.Title = "Copia de seguridad a restaurar"
        od.Filter = "Copia de seguridad (*.sql)|*.sql"
        If Tx2.Text <> "" AndAlso IO.Directory.Exists(Tx2.Text) Then od.InitialDirectory = Tx2.Text
        If od.ShowDialog() = DialogResult.OK Then txtarchivo.Text = od.FileName
    End Sub

    ''' <summary>
    ''' Both operations run on the UI thread. The wait cursor and the disabled button keep a second
    ''' click from starting another run, and both are reset after either branch.
    ''' </summary>
    Private Sub BtnIniciar_Click(sender As Object, e As EventArgs) Handles BtnIniciar.Click
        Me.Cursor = Cursors.WaitCursor
        BtnIniciar.Enabled = False
        If rbrestaura.Checked Then
            Restaurar()
        Else
            lblestado.Text = "Realizando copia de seguridad..."
            ' Refresh paints the status text before the blocking backup call holds the thread.
            lblestado.Refresh()
            MakeAccionBackup(Tx2.Text, DBGlobal, RifEmpresa.ToString)
            lblestado.Text = "Copia de seguridad terminada en " & Tx2.Text
        End If
        BtnIniciar.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Feeds the chosen dump to the MySQL client on the program's database.
    ''' </summary>
    Private Sub Restaurar()
        ' File.Exists is false for an empty box, so a missing selection gets the same message.
        If Not IO.File.Exists(txtarchivo.Text) Then
            MsgBox("¡Seleccione el archivo de la copia de seguridad!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Los datos actuales de " & DBGlobal & " serán reemplazados por los de la copia." & vbCrLf & "¿Desea continuar?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        lblestado.Text = "Restaurando copia de seguridad..."
        lblestado.Refresh()
        Try
            ' RutaMysqlS is joined without a separator, so it must end in one. When mysql.exe is
            ' not there, the bare name is left for the system path to resolve.
            Dim herramienta As String = RutaMysqlS.ToString & "mysql.exe"
            If Not IO.File.Exists(herramienta) Then herramienta = "mysql"
            Dim p As New ProcessStartInfo(herramienta, "-h " & Ser_localHost & " -u " & UserDordaBexRoot & " " & DBGlobal)
            p.UseShellExecute = False
            p.CreateNoWindow = True
            p.RedirectStandardInput = True
            p.RedirectStandardError = True
            ' The password goes to the client through its environment rather than the command
            ' line. EnvironmentVariables only takes effect because UseShellExecute is False.
            p.EnvironmentVariables("MYSQL_PWD") = PassDordaBexRoot
            Using proc As Process = Process.Start(p)
                Using dump As New IO.StreamReader(txtarchivo.Text)
                    ' The whole dump is read into memory and written to the client's input.
                    ' Closing the input afterwards tells the client the script has ended, so it
                    ' can finish.
                    proc.StandardInput.Write(dump.ReadToEnd())
                End Using
                proc.StandardInput.Close()
                ' Standard error is read to its end before WaitForExit. Waiting first could block
                ' if the error buffer fills.
                Dim errores As String = proc.StandardError.ReadToEnd()
                proc.WaitForExit()
                If proc.ExitCode = 0 Then
                    lblestado.Text = "Copia de seguridad restaurada"
                    MsgBox("¡Copia de seguridad restaurada Satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
                Else
                    lblestado.Text = "No se pudo restaurar"
                    MsgBox("¡No se pudo restaurar la copia de seguridad!" & vbCrLf & errores, MsgBoxStyle.Exclamation, Me.Text)
                End If
            End Using
        Catch ex As Exception
            ' This branch covers failures to start the client or to read the file, which produce
            ' no exit code.
            lblestado.Text = "No se pudo restaurar"
            MsgBox("¡No se pudo restaurar la copia de seguridad!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub

    Private Sub backup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The start of day sets its own path and options on a fresh instance.
        Me.Dispose()
    End Sub
End Class
