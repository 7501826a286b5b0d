' Handlers on the Setup form for support actions and for the company's logo, seal and background
' images. Each support button asks for confirmation, then calls SoportePrivAction or
' ParamOnlyD3xD, and on success appends a tab-separated line to a log file under the company's
' Cuentas folder. That log file is named "Log" plus the text of Main.lblfecaja from its fourth
' character on, with every slash removed. The logo and seal handlers write a 135x135 PNG into the
' Servicios folder and then reload it through RellenarLogo or RellenarSello, which CargarImagenes
' also calls when the form is filled.
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    Private Sub btnKillTickeBalanza_Click(sender As Object, e As EventArgs) Handles btnKillTickeBalanza.Click
        ' The MsgBox result goes into a Short, so the check against vbNo compares numeric button
        ' codes.
        Dim decID As Short = MsgBox("¿Desea ejecutar la eliminación de la Base de Datos de tickets?", CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo, MsgBoxStyle), "Aplicar acciones")
        If decID = vbNo Then Exit Sub
        Dim MySopAc As New SoportePrivAction()
        If MySopAc.HacerEliminarDBTickets() Then
            ' Only a successful deletion is logged; a failure only shows a message.
            GuardarCualquierDato_Append(RutaMain.ToString + EmpFolder + "Cuentas\" & "Log" & Replace(Mid(Main.lblfecaja.Text, 4), "/", "", 1) & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Eliminar Base de Datos de Tickets desglosado" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("¡Base de Datos de Tickets eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Proceso realizado")
        Else
            MsgBox("¡No se pudo realizar la eliminación de la Base de Dstos de Tickets!", CType(MsgBoxStyle.Exclamation, MsgBoxStyle), "Proceso fallido")
        End If
    End Sub
    Private Sub btnKillAct_Click(sender As Object, e As EventArgs) Handles btnKillAct.Click
        Dim decID = MsgBox("¡Esta función elimina la activación del equipo Actual, ¿Desea continuar con el proceso?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Quitar Activación de este Equipo")
        If decID = vbNo Then Exit Sub
        ' Working_Local must succeed before anything is deleted; the message tells the user to run
        ' the program as administrator.
        If Not Working_Local() Then
            MsgBox("¡Este programa debe Ejecutarse como Administrador!", MsgBoxStyle.Exclamation, "Permisos denegados")
            Exit Sub
        End If
        ' errHapend counts how many of the two deletions returned True, so one success is enough
        ' for the message and the audit entry.
        Dim errHapend As Byte = 0
        Dim trabajaActivationActMain As New ParamOnlyD3xD
        If trabajaActivationActMain.DeleteActMain(RifEmpresa.ToString) Then errHapend += 1
        If trabajaActivationActMain.DeleteDemThirtyMain(RifEmpresa.ToString) Then errHapend += 1
        If errHapend > 0 Then
            MsgBox("Activaciónes Eliminadas de este equipo, el Programa se cerrará", MsgBoxStyle.Exclamation, "Proceso Satisfactorio")
            AuditoriadeCambiosMakes("Soporte|Ejecutado|Eliminar activaciones de equipo")
        End If
        End

    End Sub

    Private Sub btnAtrasar10_Click(sender As Object, e As EventArgs) Handles btnAtrasar10.Click
        Dim decIDr = MsgBox("¿Esta seguro que desea atrasar 10 nivel de la versión de la Base de Datos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atrasar Versión Base de Datos")
        ' SopDeclneNot is checked after the prompt, so when it is False the handler quits silently
        ' even if the user answered Yes.
        If Not SopDeclneNot Then Exit Sub
        If decIDr = vbNo Then Exit Sub
        Dim MySopAc As New SoportePrivAction()
        If MySopAc.UpGradeDataBase(10) Then
            ' This writes the same log text as the all-levels rollback, so the log does not tell
            ' the two actions apart.
            GuardarCualquierDato_Append(RutaMain.ToString + EmpFolder + "Cuentas\" & "Log" & Replace(Mid(Main.lblfecaja.Text, 4), "/", "", 1) & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("Base de Datos atrasada a 10 nivel Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub BtnNewEmpresa_Click(sender As Object, e As EventArgs) Handles BtnNewEmpresa.Click
        MsgBox("¡Si la Nueva Empresa No está Activada en este Equipo, debe Activarla!", MsgBoxStyle.Exclamation, "Agregar Nueva Sede")
        Dim decProcD As Short = MsgBox("¿Desea Agregar una Nueva Empresa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nueva Empresa")
        If decProcD = MsgBoxResult.No Then Exit Sub
        ' HRespA is cleared before Seguro runs, and the code then treats it as Seguro's answer;
        ' leaving it unchanged counts as a refusal.
        HRespA = False
        ' The form stays hidden while Seguro asks, and comes back only if permission is refused.
        Me.Visible = False
        Seguro(79, "Agregar Empresa Nueva")
        If HRespA = False Then
            Me.Visible = True
            Exit Sub
        End If
        ' On approval this form is closed and disposed before ConfRut opens as a modal dialog for
        ' the new site.
        Me.Close()
        Me.Dispose()
        ConfRut.Text = "Agregar Nueva Sede"
        ConfRut.ShowDialog()

    End Sub
    Private Sub Pbsello_Click(sender As Object, e As EventArgs) Handles Pbsello.Click
        opl1.Title = "Seleccionar Imagen como Sello"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Try
            If opl1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The old image is cleared first, so a failed conversion never leaves the previous
                ' picture on screen.
                Pbsello.Image = Nothing
                Dim PathImFinSello As String = RutaMain.ToString + EmpFolder + "Servicios\selloyfirma.png"
                If Not CambiarImagePr(opl1.FileName, 135, 135, PathImFinSello) Then Pbsello.Image = Nothing
                ' RellenarSello runs even when CambiarImagePr fails, so any selloyfirma.png
                ' already on disk is shown again.
                RellenarSello()
            End If
        Catch ex As Exception
            ' Errors from the dialog or the image work are shown as a plain message and do not end
            ' the handler.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the saved seal without keeping the file open. The bitmap is copied into a memory
    ''' stream as PNG, the image is built from that copy, and the Bitmap on the file is disposed so
    ''' the next Pbsello_Click can overwrite selloyfirma.png.
    ''' </summary>
    Public Sub RellenarSello()
        Dim RutaSello As String = RutaMain.ToString + EmpFolder + "Servicios\selloyfirma.png"
        Try
            Pbsello.Image = Nothing
            If My.Computer.FileSystem.FileExists(RutaSello) Then
                Dim MMmf3453434 As New System.IO.MemoryStream
                Dim imagenfondo As New Bitmap(RutaSello)
                imagenfondo.Save(MMmf3453434, System.Drawing.Imaging.ImageFormat.Png)
                Pbsello.Image = Image.FromStream(MMmf3453434)
                MMmf3453434.Dispose()
                imagenfondo.Dispose()
            End If
        Catch ex As Exception
            ' An unreadable or damaged file leaves the picture box empty and raises no error.
            Pbsello.Image = Nothing
        End Try
    End Sub
    Private Sub pboxlogo_Click(sender As Object, e As EventArgs) Handles pboxlogo.Click
        opl1.Title = "Seleccionar Imagen como Logo"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Try
            If opl1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pboxlogo.Image = Nothing
                Dim PathImFinLogo As String = RutaMain.ToString + EmpFolder + "Servicios\logo.png"
                ' The chosen file is resized to 135x135 and written as logo.png; RellenarLogo then
                ' reads it back from there.
                If Not CambiarImagePr(opl1.FileName, 135, 135, RutaMain.ToString + EmpFolder + "Servicios\logo.png") Then pboxlogo.Image = Nothing
                RellenarLogo()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same memory-copy load as RellenarSello, for logo.png, so the file stays free to be replaced.
    ''' </summary>
    Public Sub RellenarLogo()
        Dim Rutalogo As String = RutaMain.ToString + EmpFolder + "Servicios\logo.png"
        Try
            pboxlogo.Image = Nothing
            If My.Computer.FileSystem.FileExists(Rutalogo) Then
                Dim MMm3453434 As New System.IO.MemoryStream
                Dim imagenfondo As New Bitmap(Rutalogo)
                imagenfondo.Save(MMm3453434, System.Drawing.Imaging.ImageFormat.Png)
                pboxlogo.Image = Image.FromStream(MMm3453434)
                MMm3453434.Dispose()
                imagenfondo.Dispose()
            End If
        Catch ex As Exception
            pboxlogo.Image = Nothing
        End Try
    End Sub

    Private Sub pbfondo_Click(sender As Object, e As EventArgs) Handles pbfondo.Click
        opl1.Title = "Seleccionar Imagen de Fondo"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Dim bmpimagenm As Bitmap
        Try
            If opl1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pbfondo.Image = Nothing
                ' Unlike the logo and seal, the background is not resized; the loaded bitmap is
                ' shown as it is and copied to pctitemp.png.
                bmpimagenm = CargarImagenSinBloqueo(opl1.FileName)
                pbfondo.Image = bmpimagenm
                bmpimagenm.Save(RutaMain.ToString + EmpFolder + "Servicios\" & "pctitemp.png", System.Drawing.Imaging.ImageFormat.Png)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub CargarImagenes()
        RellenarLogo()
        ' The background comes from Main's current BackgroundImage, not from the pctitemp.png
        ' written by pbfondo_Click.
        pbfondo.Image = Main.BackgroundImage
        RellenarSello()
    End Sub

    Private Sub BtnImplementaFct_Click(sender As Object, e As EventArgs) Handles BtnImplementaFct.Click
        Dim respAksb = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbCrLf & "Confirme, Si desea continuar", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, "Modificar los medios de facturación")
        If respAksb = vbNo Then Exit Sub
        ' Index 1 selects the second tab of TabMain and of TabLocal, where the billing controls
        ' sit.
        TabMain.SelectTab(1)
        TabLocal.SelectTab(1)
        g11x_Lock(True)
    End Sub
    ''' <summary>
    ''' Sets Enabled on all eight billing controls at once; passing True makes them editable and
    ''' False locks them.
    ''' </summary>
    Public Sub g11x_Lock(truep As Boolean)
        cmfacturaaqui.Enabled = truep
        btnprinterfactura.Enabled = truep
        TxtSerieNumberA.Enabled = truep
        cmfacturaaquiAlterna.Enabled = truep
        btnprinterfacturaAlterna.Enabled = truep
        cmbremotafact.Enabled = truep
        btnprintercopiafactura.Enabled = truep
        chkotros.Enabled = truep
    End Sub

    Private Sub cmdFixDate_Click(sender As Object, e As EventArgs) Handles cmdFixDate.Click

        ' While the day is still "Iniciado" it has not been closed, so there is nothing to reopen.
        If Main.lblestado.Text = "Iniciado" Then
            MsgBox("¡El día No está finalizado, no se ha detectado ningún problema!", MsgBoxStyle.Exclamation, "Solución de Problemas")
            Exit Sub
        End If

        ' Refreshes Main's state before the warning, and again after a successful reset, so the
        ' labels show the reopened day.
        Main.UpdateHeres()
        MsgBox("¡Esta función solo permite deshacer la inicialización incorrecta del día antes de tiempo, no sirve para cambiar la fecha a otra distinta a la finalziada!", MsgBoxStyle.Critical, "Solucionar error de finalización de fecha antes de tiempo")
        Dim decIDw = MsgBox("¿Confirme que desea Iniciar el dia previamente finalizado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reapertura forzada del día")
        If decIDw = vbNo Then Exit Sub
        Dim MySopAc As New SoportePrivAction()
        ' The reset uses the date currently shown in Main.lblfecaja, so only that day can be
        ' reopened.
        If MySopAc.RsetearFecha(Main.lblfecaja.Text) Then
            ' The log entry records the forced reopening of the day.
            GuardarCualquierDato_Append(RutaMain.ToString + EmpFolder + "Cuentas\" & "Log" & Replace(Mid(Main.lblfecaja.Text, 4), "/", "", 1) & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reapertura forzada del día" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("Reaperura del día realizado Satisfactoriamente", MsgBoxStyle.Information, "Dia reiniciado")
            Main.UpdateHeres()
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub cmdStrasarTodoDB_Click(sender As Object, e As EventArgs) Handles cmdStrasarTodoDB.Click
        Dim decIDr = MsgBox("¿Esta seguro que desea atrasar todos los niveles de la versión de la Base de Datos hasta la versión inicial?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atrasar Versión Base de Datos")
        ' As in btnAtrasar10_Click, a False SopDeclneNot stops the rollback after the prompt
        ' without any message.
        If Not SopDeclneNot Then Exit Sub
        If decIDr = vbNo Then Exit Sub
        Dim MySopAc As New SoportePrivAction()
        If MySopAc.UpGradeAllLevels() Then
            GuardarCualquierDato_Append(RutaMain.ToString + EmpFolder + "Cuentas\" & "Log" & Replace(Mid(Main.lblfecaja.Text, 4), "/", "", 1) & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("Base de Datos atrasada al nivel Inicial de versión Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub BtnOrdenCompra_Click(sender As Object, e As EventArgs) Handles BtnOrdenCompra.Click
        ' The template screen is prepared with the "Orden de Compra" title and the entry picked in
        ' CmbOrdenCompra before it opens as a modal dialog.
        Plantillado.PreparaEntornoPlantilla("Orden de Compra", CmbOrdenCompra.Text)
        Plantillado.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim opa As New FolderBrowserDialog
        opa.RootFolder = Environment.SpecialFolder.MyComputer
        ' The dialog result is ignored; a Cancel with no earlier choice leaves SelectedPath empty
        ' and the next line exits.
        opa.ShowDialog()
        If opa.SelectedPath = vbNullString Then Exit Sub
        lblRutaPlu.Text = opa.SelectedPath
        ' A trailing backslash is added so file names can be appended directly, for example
        ' "C:\Plu" becomes "C:\Plu\".
        If Microsoft.VisualBasic.Right(lblRutaPlu.Text, 1) <> "\" Then lblRutaPlu.Text = lblRutaPlu.Text + "\"
    End Sub

    Public Sub IniciarCaracterBalqrStar()
        ' The list is cleared first, so repeated calls do not add the separators twice.
        cmbCharacLineBal.Items.Clear()
        cmbCharacLineBal.Items.Add("Default (CrLF)")
        cmbCharacLineBal.Items.Add("|")
        cmbCharacLineBal.Items.Add("[")
        cmbCharacLineBal.Items.Add("{")
        cmbCharacLineBal.Items.Add("/")
        cmbCharacLineBal.Items.Add("\")
        cmbCharacLineBal.Items.Add(";")
        cmbCharacLineBal.Items.Add(",")
        ' The default CrLf entry is item 0 and is selected by its text, so this string must match
        ' the first Add exactly.
        cmbCharacLineBal.Text = "Default (CrLF)"
    End Sub

End Class
