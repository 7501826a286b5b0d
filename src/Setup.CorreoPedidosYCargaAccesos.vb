' Lets the user set up outgoing mail, pick printers for orders, pre-invoices and quotes, open the
' shared Plantillado template editor, choose currencies and load which per-option checkboxes are
' enabled. Both mail link handlers run the same checks in the same order and pack the fields into
' one '¦'-separated string for Correo.Save_Correo. One then regenerates the local and PHP mail
' configuration; the other sends a test message. The printer buttons share the PRT1 dialog, and
' each printer textbox reports through SetPrinterCMD_Test when it gains focus. Conf_Opt_local_Open
' restores checkbox states from a sequential data file and falls back to Opt_default when that
' file is missing or unreadable.
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports RallaTra_Net
Imports System.Data.OleDb

Partial Public Class Setup
    Inherits Form

    ''' <summary>
    ''' Saves the mail settings and, on success, rebuilds the local mail configuration and the PHP
    ''' configuration under the company's "Servicios\" folder. The checks run in a fixed order; the
    ''' first one that fails shows a message, focuses its field and stops before anything is saved.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If txtrecip.Text = "" Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", vbExclamation, "Datos incompletos")
            txtrecip.Focus()
            Exit Sub
        End If

        If txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", vbInformation, "Numero de puerto")
            txtmailport.Focus()
            Exit Sub
        End If

        ' A password is required only when a user name is given. With SSL checked and no user,
        ' this check passes because the user is empty, and the next check stops it instead.
        If txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", vbInformation, "Nombre de Usuario")
            txthostpassword.Focus()
            Exit Sub
        End If

        If chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", vbInformation, "Nombre de Usuario")
            txthostuser.Focus()
            Exit Sub
        End If

        ' An empty sender field is filled from the host user text so the form shows a sender.
        ' txtfrom itself is not part of the string built below.
        If txtfrom.Text = "" Then txtfrom.Text = txthostuser.Text

        Dim Confs_Correo As New Correo

        ' Field order is user, SMTP host text, port, user again, password, recipient, then the SSL
        ' check state three times. CStr of the CheckState enum gives its number, so a checked box
        ' adds "1" and an unchecked one "0". Example: user U, host H, port 587, password P,
        ' recipient R, SSL checked gives "U¦H¦587¦U¦P¦R¦1¦1¦1".
        Dim dts As String = txthostuser.Text & "¦" & txtstmp.Text & "¦" & txtmailport.Text & "¦" & txthostuser.Text & "¦" & txthostpassword.Text & "¦" & txtrecip.Text & _
            "¦" & CStr(chkssl.CheckState) & "¦" & CStr(chkssl.CheckState) & "¦" & CStr(chkssl.CheckState)

        ' Save_Correo reports success as a Boolean. The local reload and PHP generation run only
        ' after a successful save.
        If Confs_Correo.Save_Correo(dts) Then

            MsgBox("¡Configuración almacenada Satisfactoriamente!", vbInformation, "Configuración de Correo")


            abrirCF_CorreoLocal()
            Confs_Correo.Made_php_Conf(RutaMain.ToString & EmpFolder & "Servicios\", 1, DatosEmpresaPHP)

        Else

            MsgBox("¡No se puede almacenar la configuración!", vbExclamation, "Configuración de Correo")

            Exit Sub


        End If
    End Sub

    ''' <summary>
    ''' Runs the same validation and packing as LinkLabel1, then sends a test message. The send is
    ''' attempted only if Save_Correo returned True, so a failed save never reaches Enviar_correo.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        If txtrecip.Text = "" Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", vbExclamation, "Datos incompletos")
            txtrecip.Focus()
            Exit Sub
        End If

        If txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", vbInformation, "Numero de puerto")
            txtmailport.Focus()
            Exit Sub
        End If

        If txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", vbInformation, "Nombre de Usuario")
            txthostpassword.Focus()
            Exit Sub
        End If

        If chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", vbInformation, "Nombre de Usuario")
            txthostuser.Focus()
            Exit Sub
        End If

        If txtfrom.Text = "" Then txtfrom.Text = txthostuser.Text

        Dim Confs_Correo As New Correo

        Dim dts As String = txthostuser.Text & "¦" & txtstmp.Text & "¦" & txtmailport.Text & "¦" & txthostuser.Text & "¦" & txthostpassword.Text & "¦" & txtrecip.Text & _
            "¦" & CStr(chkssl.CheckState) & "¦" & CStr(chkssl.CheckState) & "¦" & CStr(chkssl.CheckState)

        If Confs_Correo.Save_Correo(dts) Then

            ' The subject and body are fixed text plus NombreEmpresa; the first, fourth and fifth
            ' arguments are passed as empty strings.
            If Confs_Correo.Enviar_correo("", "Verificando Estado de Configuración Sistemas DordaBex - Hotel ", "Correo enviado para prueba de: " & NombreEmpresa.ToString, "", "") Then

                MsgBox("¡Correo enviado Satisfactoriamente!", vbInformation, "Configuración de Correo")

            Else

                MsgBox("¡No se puede enviar el correo!", vbExclamation, "Configuración de Correo")

                Exit Sub


            End If

        Else

            MsgBox("¡No se puede almacenar la configuración!", vbExclamation, "Configuración de Correo")

            Exit Sub

        End If
    End Sub


    ''' <summary>
    ''' Updates the test-printer label for whichever printer textbox has focus. With an empty
    ''' printer value only the label changes to "No Seleccionada", so Tag keeps whatever path an
    ''' earlier call stored.
    ''' </summary>
    Private Sub SetPrinterCMD_Test(anom As String, ewherer As String)

        If (ewherer.Equals("")) Then
            lblmodprinter.Text = "No Seleccionada"
        Else

            lblmodprinter.Text = anom
            lblmodprinter.Tag = ewherer
        End If

    End Sub

    ''' <summary>
    ''' When the invoice printer text starts with "Impresora Fiscal" (the 16 characters compared),
    ''' the user may reuse it for orders. Yes stores a marker text and skips the dialog; No falls
    ''' through to the normal printer dialog.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click


        If Strings.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            Dim FiscPrtAdmin As Short = MsgBox("¿Desea usar la Impresora Fiscal " & vbNewLine & cmfacturaaqui.Text & vbNewLine & " para imprmir los Pedidos?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Impresora para Pedidos")
            If FiscPrtAdmin = vbYes Then
                txtimpresorapedi.Text = "Usar Impresora Fiscal"
                Exit Sub
            End If
        End If

        ' Only whole-document printing is offered. On OK the printer name is copied and Reset
        ' returns PRT1 to its defaults for the next caller; on cancel PRT1 is disposed.
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = DialogResult.OK Then
            txtimpresorapedi.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub

    Private Sub cmbrecip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrecip.SelectedIndexChanged
        ' Choosing the fiscal marker for receipts forces the receipt type to "No Aplica".
        If cmbrecip.Text = "Usar Impresora Fiscal" Then cmbtiporecibos.Text = "No Aplica"
    End Sub

    Private Sub TabPage13_Click(sender As Object, e As EventArgs) Handles TabPage13.Click
        ' Clicking the tab page clears the selected test printer and disables the test button.
        ' SetPrinterCMD_Test never re-enables it in this code.
        lblmodprinter.Text = "No Seleccionada"
        btntest.Enabled = False
    End Sub

    ''' <summary>
    ''' Each printer textbox passes a fixed display name and its current text, so focusing an empty
    ''' box shows "No Seleccionada".
    ''' </summary>
    Private Sub tTxtPrintmonitoreo1_GotFocus(sender As Object, e As EventArgs) Handles TxtPrintmonitoreo1.GotFocus
        SetPrinterCMD_Test("Impresora Monitoreo 1", TxtPrintmonitoreo1.Text)
    End Sub

    Private Sub tTxtPrintmonitoreo2_GotFocus(sender As Object, e As EventArgs) Handles TxtPrintmonitoreo2.GotFocus
        SetPrinterCMD_Test("Impresora Monitoreo 2", TxtPrintmonitoreo2.Text)
    End Sub

    Private Sub txtimpresorA_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorA.GotFocus
        SetPrinterCMD_Test("Impresora A", txtimpresorA.Text)
    End Sub

    Private Sub txtimpresorB_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorB.GotFocus
        SetPrinterCMD_Test("Impresora B", txtimpresorB.Text)
    End Sub

    Private Sub txtimpresorC_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorC.GotFocus
        SetPrinterCMD_Test("Impresora C", txtimpresorC.Text)
    End Sub

    Private Sub txtimpresorD_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorD.GotFocus
        SetPrinterCMD_Test("Impresora D", txtimpresorD.Text)
    End Sub

    Private Sub txtimpresorE_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorE.GotFocus
        SetPrinterCMD_Test("Impresora E", txtimpresorE.Text)
    End Sub

    Private Sub txtimpresorF_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorF.GotFocus
        SetPrinterCMD_Test("Impresora F", txtimpresorF.Text)
    End Sub

    Private Sub txtimpresorG_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorG.GotFocus
        SetPrinterCMD_Test("Impresora G", txtimpresorG.Text)
    End Sub

    Private Sub txtimpresorH_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorH.GotFocus
        SetPrinterCMD_Test("Impresora H", txtimpresorH.Text)
    End Sub

    Private Sub txtimpresorI_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorI.GotFocus
        SetPrinterCMD_Test("Impresora I", txtimpresorI.Text)
    End Sub

    Private Sub txtimpresorJ_GotFocus(sender As Object, e As EventArgs) Handles txtimpresorJ.GotFocus
        SetPrinterCMD_Test("Impresora J", txtimpresorJ.Text)
    End Sub

    ''' <summary>
    ''' Prepares the shared Plantillado form for quotes before showing it modally. The document key
    ''' is "PR" plus the chosen model; when CargarConfDoc returns False, CargarConfDefault("PR")
    ''' loads the defaults instead.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click

        Plantillado.lbltipo.Text = "Presupuestos"
        Plantillado.Chkserie.Enabled = False
        Plantillado.chkmedios.Enabled = False
        Plantillado.chk5.Enabled = True
        Plantillado.chk6.Enabled = True
        ' Only this caller enables chk1; Button7 leaves it as it is, so Plantillado keeps whatever
        ' state the previous opener set.
        Plantillado.chk1.Enabled = True

        Dim LoadPresupues As New Facturacion
        If LoadPresupues.CargarConfDoc("PR" & CmbpresuModelo.Text) = False Then LoadPresupues.CargarConfDefault("PR")

        Plantillado.lblmodel.Text = CmbpresuModelo.Text.ToUpper

        Plantillado.ShowDialog()
    End Sub

    ''' <summary>
    ''' Picks the quote printer with no fiscal-printer shortcut and the non-EX dialog; OK and cancel
    ''' are handled as in Button6.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = DialogResult.OK Then
            imprePresupuesto.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Same pattern as Button6 for pre-invoices: the fiscal marker text on Yes, otherwise the
    ''' standard printer dialog.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click


        If Strings.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            Dim FiscPrtAdmin As Short = MsgBox("¿Desea usar la Impresora Fiscal " & vbNewLine & cmfacturaaqui.Text & vbNewLine & " para hacer Pre-Facturas?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Impresora para Corte de Cuenta")
            If FiscPrtAdmin = vbYes Then
                Txtprefactura.Text = "Usar Impresora Fiscal"
                Exit Sub
            End If
        End If

        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = DialogResult.OK Then
            Txtprefactura.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Mirrors Button19 for orders using the "PE" prefix and cmbpedido's model, with "PE" defaults
    ''' when the document configuration can't be loaded.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        Plantillado.lbltipo.Text = "Pedidos"
        Plantillado.Chkserie.Enabled = False
        Plantillado.chkmedios.Enabled = False
        Plantillado.chk5.Enabled = True
        Plantillado.chk6.Enabled = True

        Dim LoadPresupues As New Facturacion
        If LoadPresupues.CargarConfDoc("PE" & cmbpedido.Text) = False Then LoadPresupues.CargarConfDefault("PE")

        Plantillado.lblmodel.Text = cmbpedido.Text.ToUpper

        Plantillado.ShowDialog()



    End Sub

    ''' <summary>
    ''' SeriedeAcciLocales(1) runs before the modal dialog opens. Monex1 and Monex2 are read only
    ''' after ShowDialog returns, so the labels show whatever values the dialog left in them.
    ''' </summary>
    Private Sub btnmoneychangue_Click(sender As Object, e As EventArgs) Handles btnmoneychangue.Click
        MoneyAllsType.SeriedeAcciLocales(1)
        MoneyAllsType.ShowDialog()
        lblmonedaa.Text = Monex1.ToString
        lblmonedab.Text = Monex2.ToString
    End Sub

#Region "Configuraciones de Usuario por Opcion"

    ''' <summary>
    ''' A '.' or ',' is first passed through Cambiadecimales, and CInt turns its result into a
    ''' character code for Chr, so the result must convert to an integer. The key is then filtered:
    ''' backspace, Enter, ',', '.' and digits pass, and anything else becomes Chr(0), which cancels
    ''' it.
    ''' </summary>
    Private Sub txtmax1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmax1.KeyPress

        If e.KeyChar = CChar(".") Or e.KeyChar = CChar(",") Then e.KeyChar = Chr(CInt(Cambiadecimales(CStr(e.KeyChar))))

        Select Case e.KeyChar
            Case Chr(8), Chr(13), CChar(","), CChar(".")
            Case Else
                If e.KeyChar >= "0"c And e.KeyChar <= "9"c Then
                Else
                    e.KeyChar = ChrW(0)
                End If
        End Select

        ' Enter jumps to txtmax2, and txtmax2's Enter jumps back here, so the two boxes alternate.
        If e.KeyChar = Chr(13) Then txtmax2.Focus()

    End Sub

    ''' <summary>
    ''' Same decimal-separator swap and digit filter as txtmax1_KeyPress.
    ''' </summary>
    Private Sub txtmax2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmax2.KeyPress

        If e.KeyChar = CChar(".") Or e.KeyChar = CChar(",") Then e.KeyChar = Chr(CInt(Cambiadecimales(CStr(e.KeyChar))))

        Select Case e.KeyChar
            Case Chr(8), Chr(13), CChar(","), CChar(".")
            Case Else
                If e.KeyChar >= "0"c And e.KeyChar <= "9"c Then
                Else
                    e.KeyChar = ChrW(0)
                End If
        End Select

        If e.KeyChar = Chr(13) Then txtmax1.Focus()
    End Sub

    ''' <summary>
    ''' Sets every CheckBox that is a direct child of pnloptnouse to checked. Controls inside nested
    ''' containers are not reached. This is the fallback whenever the saved options can't be used.
    ''' </summary>
    Private Sub Opt_default()

        Dim cCtrl As Control 'Este objeto se empleara para ciclar entre los CheckBoxes del panel
        For Each cCtrl In Me.pnloptnouse.Controls
            If TypeOf cCtrl Is CheckBox Then
                DirectCast(cCtrl, CheckBox).CheckState = CheckState.Checked
            End If
        Next

    End Sub

    Private Sub Conf_Opt_local_Open()
        '########################
        'Cargamos las Opciones del Menu
        'Por Default configuramos todas las opciones en 1
        '########################

        Dim BukupValue As String = RutaLocal.ToString & EmpFolder & "Data\nfopt.dat"
        ' The array has slots 0 to 101; a file longer than 102 lines makes the write go out of
        ' range, and the Catch then applies defaults.
        Dim valor_(101) As Short
        Dim fn As Short
        Dim vlm As Integer
        Dim dd As Integer

        ' With no saved file, all options default to checked.
        If My.Computer.FileSystem.FileExists(BukupValue) = False Then

            Opt_default()

            Exit Sub
        End If

        ' FreeFile returns an unused number for the legacy FileOpen/LineInput routines used below.
        fn = FreeFile()
        Try
            'Abrimos el archivo en modo secuencial de lectura
            FileOpen(fn, BukupValue, OpenMode.Input)
            'Mientras no lleguemos al final del archivo, seguimos leyendo
            Do While Not EOF(fn)
                ' The first character of each line is dropped and Val reads the leading number
                ' from the rest. For example "#1" gives 1, and a line with no leading digits gives
                ' 0. If the file has fewer lines than checkboxes, the unread slots stay 0 and
                ' their boxes end up unchecked.
                valor_(dd) = Val(Mid(LineInput(fn), 2))
                dd = dd + 1
            Loop 'Fin
            'Cerramos el archivo
            FileClose(fn)

            '############################################################################################
            'Cargamos los Op_Mnu en el Array
            vlm = 0
            ' Slots are applied in a fixed order that defines the file layout: chl1-chl31 take
            ' slots 0-30, chl64-chl70 take 31-37, and chl32-chl44 take 38-50. Values 0, 1 and 2
            ' map to Unchecked, Checked and Indeterminate; any other number makes the CheckState
            ' assignment throw, which leads to defaults.
            chl1.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl2.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl3.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl4.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl5.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl6.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl7.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl8.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl9.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl10.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl11.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl12.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl13.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl14.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl15.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl16.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl17.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl18.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl19.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl20.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl21.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl22.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl23.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl24.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl25.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl26.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl27.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl28.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl29.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl30.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl31.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl64.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl65.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl66.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl67.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl68.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl69.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl70.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl32.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl33.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl34.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl35.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl36.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl37.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl38.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl39.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl40.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl41.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl42.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl43.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl44.CheckState = valor_(vlm)
            vlm = vlm + 1
            ' The second increment steps past slot 51 without applying it. chl46-chl61 then take
            ' slots 52-67, and chl50e, chl63, Chl51e and Chl63e take 68-71.
            vlm = vlm + 1
            chl46.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl47.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl48.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl49.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl50.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl51.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl52.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl53.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl54.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl55.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl56.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl57.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl58.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl59.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl60.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl61.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl50e.CheckState = valor_(vlm)
            vlm = vlm + 1
            chl63.CheckState = valor_(vlm)
            vlm = vlm + 1
            Chl51e.CheckState = valor_(vlm)
            vlm = vlm + 1
            Chl63e.CheckState = valor_(vlm)
            vlm = vlm + 1
            '###############################################
            '###############################################

        Catch ex As Exception
            ' Any failure while reading or applying values ends here. Opt_default then checks
            ' every box, replacing any states already applied from the file before the error.
            FileClose(fn)
            Opt_default()
        End Try

    End Sub


#End Region


End Class
