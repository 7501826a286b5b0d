' Backs the company-data and document-numbering tabs of the setup form, handling their clicks, key
' presses and focus changes. Saving sequence numbers first checks every box as numeric, then asks
' for confirmation, then refuses any value lower than the highest number already found on active
' orders, adjustments, transfers, purchases or expenses. Editing is gated by the toolbar: tlmodif
' unlocks the form and enables tlsave, and the restore-defaults link does nothing until tlsave is
' enabled. When LdemoX is 2, that unlock is followed by LockAgresiv, which forces many options to
' fixed values and disables their controls. Numeric tax and retention boxes share one key filter
' and reset to 0 when left non-numeric, while text boxes pass focus along on Enter.
Imports System.IO
Imports System.Text

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

#Region "Codigo Configuracion de nunmeros de documentos"
    ''' <summary>
    ''' Checks every sequence-number box with IsNumeric before asking anything, stopping at the
    ''' first failure. The message does not say which box failed. Only after all boxes pass does the
    ''' user see the warning and the Yes/No confirmation.
    ''' </summary>
    Private Sub butsavec_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles butsavec.LinkClicked

        If Not IsNumeric(txtfacn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtnotafn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtdebfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(TxtNotadeentrega.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtpresfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtnumcompras.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtrecibointerno.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtpresIfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtpedidos.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtventafn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txttiquetepos.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txttrasfn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtajustafn.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtordencompra.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If Not IsNumeric(TextBox3.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If Not IsNumeric(txtcomandas.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtboletas.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtempty1.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtempty2.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If Not IsNumeric(txtrecepcionmercancia.Text) Then
            MsgBox("Existe un valor numerico incorrecto" & vbCrLf & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        ' The warning is informational only. The Yes/No answer decides whether the save continues,
        ' and a No stops it before any existing-document lookup runs.
        MsgBox("¡Este cambio puede afectar irreversiblemente la estabilidad del programa!", MsgBoxStyle.Critical, "Ajustar correlativos")
        Dim pregun As Short = MsgBox("¿Desea ejecutar esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cambiar correlativos")
        If pregun = vbNo Then
            Exit Sub
        End If
        Dim corr As String
        ' corr is a String holding a Val result, so each comparison converts it back to a number.
        ' For example, if the highest active order is 120 and txtpedidos holds 100, then 120 > 100
        ' and the save stops. A value of 120 or more passes, because the test is strictly greater.
        ' A lookup of 0, meaning none found, never blocks.
        corr = Val(VerificarEstabilidadCorre("pedido"))
        If corr > 0 And Val(corr) > Val(txtpedidos.Text) Then
            MsgBox("Existe un número de Pedido superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & corr)
            Exit Sub
        End If
        ' Adjustments and transfers follow the same rule as orders. Only orders, adjustments,
        ' transfers and purchases are compared with existing documents; the other boxes are only
        ' checked as numeric.
        corr = Val(VerificarEstabilidadCorre("ajuste"))
        If corr > 0 And Val(corr) > Val(txtajustafn.Text) Then
            MsgBox("Existe un número de Ajuste superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & corr)
            Exit Sub
        End If
        corr = Val(VerificarEstabilidadCorre("trasl"))
        If corr > 0 And Val(corr) > Val(txttrasfn.Text) Then
            MsgBox("Existe un número de Traslado superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & corr)
            Exit Sub
        End If
        Dim ConsultCorr As Integer = 0
        ' Purchases and expenses share the purchase control number, so the larger of the two
        ' highest values is the limit. For example, compras 40 and gastos 55 give mayor 55: a box
        ' value of 50 is refused and 55 is accepted.
        corr = Val(VerificarEstabilidadCorre("compras"))
        Dim corr2 As Integer = Val(VerificarEstabilidadCorre("gastos"))
        Dim mayor As Integer = 0
        If corr2 > Val(corr) Then
            mayor = corr2
        Else
            mayor = Val(corr)
        End If
        If mayor > 0 And mayor > Val(txtnumcompras.Text) Then
            MsgBox("Existe un número de Control de Compras superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & mayor)
            Exit Sub
        End If

        ' Reached only when every numeric check, the confirmation and all four existing-number
        ' checks have passed.
        AjustarCorrelativos()
        DBloquercorre(False)
    End Sub

    ''' <summary>
    ''' Makes the same DBloquercorre(False) call as a successful save, then calls TraerCorrelativos.
    ''' It runs no validation and no AjustarCorrelativos.
    ''' </summary>
    Private Sub btncancel_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btncancel.LinkClicked
        DBloquercorre(False)
        TraerCorrelativos()
    End Sub
#End Region

    ''' <summary>
    ''' Both "." and "," are first passed through Cambiadecimales, and its result becomes the
    ''' character through Chr. The filter then keeps digits, backspace, Enter, comma and
    ''' Chr(Keys.Delete), which is character 46, the period. Every other key is replaced.
    ''' </summary>
    Private Sub txtiva1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = Chr(Keys.Delete) Then
        Else
            e.KeyChar = ""
        End If
        ' Enter moves focus on to the currency combo.
        If e.KeyChar = "" & Chr(13) & "" Then
            cmbmoneda.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any non-numeric text, including a cleared box, is replaced with 0, so later code reading
    ''' this box always sees a number.
    ''' </summary>
    Private Sub txtiva1_LostFocus(sender As Object, e As System.EventArgs) Handles txtiva1.LostFocus
        If Not IsNumeric(txtiva1.Text) Then
            txtiva1.Text = CStr(0)
        End If
    End Sub

#Region "Codigo Datos De la Empresa"
    ''' <summary>
    ''' Enter walks focus through the company fields in this order: name, RIF, address, phones,
    ''' others, the three message boxes, and finally the tab control.
    ''' </summary>
    Private Sub txtnameenpresa_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnameenpresa.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            txtrifempresa.Focus()
        End If
    End Sub

    Private Sub txtrifempresa_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifempresa.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            txtdireccione.Focus()
        End If
    End Sub

    Private Sub txttelefonoe_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txttelefonoe.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            txtotrose.Focus()
        End If
    End Sub

    Private Sub txtotrose_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtotrose.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            TxtMensajeEnFacturayNotasturayNotas.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Builds a centered HTML block. The first line is the bold name and RIF, taken from
    ''' NombreEmpresa and RifEmpresa rather than from the text boxes. The message, address and
    ''' phones that follow are read from the boxes, so unsaved edits to those three appear but edits
    ''' to the name do not.
    ''' </summary>
    Private Function DatosEmpresaPHP() As String
        Dim BuilderCad As New StringBuilder
        BuilderCad.Length = 0
        BuilderCad.Append("<p align=""center""><strong>" & NombreEmpresa.ToString & " - " & RifEmpresa.ToString & "</strong> <br><strong>" & TxtMensajeEnFacturayNotasturayNotas.Text & "</strong><br>" & txtdireccione.Text & "<br>" & "Teléfonos: <strong>" & txttelefonoe.Text & "</strong></p><br>")
        Return BuilderCad.ToString
    End Function
    ''' <summary>
    ''' Opens the file read-only. If opening or decoding throws for any reason, such as a missing
    ''' file or one that is not an image, the logo box is left empty and no error is raised.
    ''' </summary>
    Private Sub mostrarImagen(ByVal rutaimagen As String)
        Try
            Using fs As New IO.FileStream(rutaimagen, IO.FileMode.Open, IO.FileAccess.Read)
                pboxlogo.Image = Nothing
                pboxlogo.Image = System.Drawing.Image.FromStream(fs)
            End Using
        Catch ex As Exception
            pboxlogo.Image = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same decimal filter as txtiva1, but Enter moves on to the third rate box.
    ''' </summary>
    Private Sub txtiva2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = Chr(Keys.Delete) Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = "" & Chr(13) & "" Then
            txtiva3.Focus()
        End If
    End Sub

    Private Sub txtiva2_LostFocus(sender As Object, e As System.EventArgs) Handles txtiva2.LostFocus
        If Not IsNumeric(txtiva2.Text) Then
            txtiva2.Text = CStr(0)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filter as the other rate boxes, but with no Enter navigation, so focus stays
    ''' here.
    ''' </summary>
    Private Sub txtiva3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = Chr(Keys.Delete) Then
        Else
            e.KeyChar = ""
        End If

    End Sub

    Private Sub txtiva3_LostFocus(sender As Object, e As System.EventArgs) Handles txtiva3.LostFocus
        If Not IsNumeric(txtiva3.Text) Then
            txtiva3.Text = CStr(0)
        End If
    End Sub
    Private Sub cmbcountry_GotFocus(sender As Object, e As System.EventArgs) Handles cmbcountry.GotFocus


    End Sub
    ''' <summary>
    ''' Discards every typed character except Enter, so the country can only change through the list
    ''' itself. Arrow keys and the mouse still work because they do not raise KeyPress.
    ''' </summary>
    Private Sub cmbcountry_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcountry.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
        End Select
        e.KeyChar = ""
    End Sub
    Private Sub cmbcountry_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbcountry.SelectedIndexChanged
        ' The refill runs only for changes made while the combo has focus. Changing the selection
        ' from code, for example while loading the form, does not refill the country data.
        If cmbcountry.Focused Then
            RellenarDataCountry_byCountryName(cmbcountry.Text)
        End If

    End Sub

    Private Sub txtmensaje1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMensajeEnFacturayNotasturayNotas.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            txtmensaje2.Focus()
        End If
    End Sub
#End Region
    Private Sub txtmensaje2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmensaje2.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            txtmensaje3.Focus()
        End If
    End Sub

    Private Sub txtmensaje3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmensaje3.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            TabGlobal.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works only in edit mode, because tlsave is enabled only by tlmodif. It clears both invoice
    ''' printer combos and refills them from Prod_listados for the country id in lblidcountry; Val
    ''' yields 0 if that label is not numeric. The remote-copy combo is refilled without a country.
    ''' The printer paths are cleared, remote copies are set to 0 and three options are unchecked.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        If tlsave.Enabled = False Then
            Exit Sub
        End If
        Dim pregun As Short = MsgBox("¿Desea Restaurar los Valores por defecto de esta pestaña?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restaurar Valores de Pestaña")
        If pregun <> vbYes Then
            Exit Sub
        End If
        Dim Printers As New Prod_listados
        Me.cmfacturaaqui.Items.Clear()
        cmfacturaaqui.Text = ""
        Printers.Dev_printerInvoice_integred(cmfacturaaqui, Val(lblidcountry.Text))
        Me.txtimpresorafact.Text = "" 'copia desde aqui en la empresa.
        Me.TxtSerieNumberA.Text = ""
        cmfacturaaquiAlterna.Items.Clear()
        cmfacturaaquiAlterna.Text = ""
        Printers.Dev_printerInvoice_integred(cmfacturaaquiAlterna, Val(lblidcountry.Text))
        txtimpresorafactAlterna.Text = "" 'copia desde aqui en la empresa.
        'PARA COMANDA

        Me.cmbremotafact.Items.Clear() 'copia desde aqui en la empresa.
        cmbremotafact.Text = ""
        Printers.Dev_CopiaRetomaInvoice(cmbremotafact)
        txtImpresoraRemota.Text = "" 'copia desde aqui en la empresa.
        txtimpresorapedi.Text = ""
        TxtPrinterOrdenservicio.Text = ""
        nucopiremote.Value = 0

        chkotros.Checked = False
        chkexigectrl.CheckState = CheckState.Unchecked
        Chkcbhojaser.CheckState = CheckState.Unchecked
    End Sub


#Region "Codigo Autorretenciones"
    ''' <summary>
    ''' Stores the zero-based index as text: the third item gives "2", and no selection gives "-1".
    ''' </summary>
    Private Sub cmbuseriva_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbuseriva.SelectedIndexChanged
        lblidcontribuye.Text = Val(cmbuseriva.SelectedIndex)
    End Sub
#End Region

    ''' <summary>
    ''' Puts focus on the tab control once the form is first displayed.
    ''' </summary>
    Private Sub setup_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.TabGlobal.Focus()
    End Sub

    ''' <summary>
    ''' Enabling tlsave here is what lets the restore link and the other edit-mode actions proceed.
    ''' If Pfiscal is set, the fiscal printer's ports for ImpFact are closed through Fiscales.
    ''' </summary>
    Private Sub tlmodif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmodif.Click
        MsgBox("¡Para evitar fallas en el programa se recomienda no utilizarlo en ningun otro equipo" & vbCrLf & "mientras se realizan los cambios en la configuración!", MsgBoxStyle.Information, "Debe cerrar todas las Instancias")
        DesbloquearAqui()
        Me.tlmodif.Enabled = False

        Me.tlsave.Enabled = True
        If Pfiscal Then
            Dim ClosePort As New Fiscales
            ClosePort.Set_CerrarPuertos(ImpFact.ToString)
        End If
        ' Runs after DesbloquearAqui, so the values and disabled states set by LockAgresiv take
        ' precedence over whatever the unlock enabled.
        If LdemoX = 2 Then
            LockAgresiv()
        End If

    End Sub
    ''' <summary>
    ''' Assigns each forced value, such as checking start-of-day and invoice-here or clearing
    ''' printer paths and the transfer list, before disabling its control, so the user cannot change
    ''' it afterwards. nsobregiro1 is enabled early and disabled later, so it ends disabled.
    ''' cmbuseriva is left enabled.
    ''' </summary>
    Sub LockAgresiv()
        Me.cmfacturaaquiAlterna.Enabled = False
        cmfacturaaquiAlterna.Items.Clear()
        cmfacturaaquiAlterna.Text = ""
        txtimpresorafactAlterna.Text = ""
        btnconfigfacturaAlterna.Enabled = False
        btnprinterfacturaAlterna.Enabled = False

        chkstartday.CheckState = CheckState.Checked
        chkfacturaraqui.CheckState = CheckState.Checked
        chkYesF4.CheckState = CheckState.Checked
        cmbguiatraslado.Items.Clear()
        Me.chktiendavirtual.CheckState = CheckState.Unchecked
        txtimpresorapedi.Text = ""
        txtImpresoraRemota.Text = ""
        TxtPrinterOrdenservicio.Text = ""
        chkexigectrl.CheckState = CheckState.Unchecked
        Chkcbhojaser.CheckState = CheckState.Unchecked
        chkexigevende.Enabled = False
        chkimprimealfinal.Enabled = False
        nsobregiro1.Enabled = True
        pboxlogo.Enabled = False
        pbfondo.Enabled = False

        chkpreciossiniva.Enabled = False
        chkimpuesto.Enabled = False
        chkservicios.Enabled = False
        CmbCreditLimit.Enabled = False

        chkmenos.Enabled = False
        chkpvp2.Enabled = False
        chkpreciof7.Enabled = False
        chkcupones.Enabled = False
        chkfijarprecioporcaja.Enabled = False
        chkclavecompras.Enabled = False
        chkaplicarbloqueocompras.Enabled = False
        chktasacambioprod.Enabled = False
        cmbuseriva.Enabled = True
        txtiva2.Enabled = False
        txtiva3.Enabled = False
        txtmireten.Enabled = False
        Nutotales.Enabled = False
        cmbcontrasenaitems.Enabled = False

        chkdescuentos.Enabled = False
        chkkeyfctcredit.Enabled = False
        chkenddays.Enabled = False
        chkpediracc.Enabled = False
        chknomasclave.Enabled = False
        chklockventped.Enabled = False

        lblmodifi.Enabled = False
        lblnameU.Enabled = False
        ChkCaptahuella.Enabled = False

        btncolofbann.Enabled = False

        GroupBox1.Enabled = False
        chkenviar.Enabled = False
        chkenviainicio.Enabled = False
        chkenviafinal.Enabled = False

        GroupBox3.Enabled = False
        txtmax1.Enabled = False
        txtmax2.Enabled = False
        nsobregiro1.Enabled = False
        Me.chktiendavirtual.Enabled = False
        Me.ChkSmsCheck.CheckState = CheckState.Unchecked
        ChkSmsCheck.Enabled = False

        Me.chkstartday.Enabled = False
        chkfacturaraqui.Enabled = False
        chkYesF4.Enabled = False
        pnloptnouse.Enabled = False
        ChkSelEmpresaStart.Enabled = False
        chkyesf2.Enabled = False
        chkmnotifica.Enabled = False

        cmbremotafact.Enabled = False
        chkexigectrl.Enabled = False
        Chkcbhojaser.Enabled = False
        chkotros.Enabled = False
        btnconfigcopiafact.Enabled = False
        btnprintercopiafactura.Enabled = False

        nucopiremote.Enabled = False
        Me.Button10.Enabled = False
        btnconfiguratraslado.Enabled = False
        btnprinttraslado.Enabled = False

        cmbguiatraslado.Enabled = False
        nutraslado.Enabled = False

        CmbpresuModelo.Enabled = False
        cmbpedido.Enabled = False

        cmbtiporecibos.Enabled = False
        cmbrecip.Enabled = False
        Me.Button13.Enabled = False

        Me.Button5.Enabled = False
        Me.Button14.Enabled = False
        Me.Button15.Enabled = False
        TlSoporte.Enabled = False

        GrpVPPlainText.Enabled = False
        Ghuella.Enabled = False
        gticket.Enabled = False

        TabLocal.Enabled = False
        gtiketQR.Enabled = False
        cmbfiliales.Enabled = False
        CmbSucursales.Enabled = False
        chkvpos.Enabled = False
        chkparkingctrl.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows PartnerKey modally. Only if SopDeclneNot is true afterwards does it run the full
    ''' tlmodif path, including LockAgresiv when it applies. It then disables itself, reveals the
    ''' two group panels and selects the third tab, index 2.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlSoporte.Click
        PartnerKey.ShowDialog()
        If SopDeclneNot Then
            Me.tlmodif.PerformClick()
            TlSoporte.Enabled = False
            Gpp1.Visible = True
            Gpp2.Visible = True

            Me.TabMain.SelectTab(2)
        End If
    End Sub
    ''' <summary>
    ''' Closes the form and then disposes it explicitly.
    ''' </summary>
    Private Sub tlexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same decimal filter as the tax-rate boxes, with no Enter navigation.
    ''' </summary>
    Private Sub txtmireten_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmireten.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = Chr(Keys.Back) Or e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = "," Or e.KeyChar = Chr(Keys.Delete) Then
        Else
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtmireten_LostFocus(sender As Object, e As System.EventArgs) Handles txtmireten.LostFocus
        If Not IsNumeric(txtmireten.Text) Then
            txtmireten.Text = CStr(0)
        End If
    End Sub
#Region "Codigo para la configuración de gavetas fiscales y no fiscalaes, displays y balanzas"
    ''' <summary>
    ''' Refuses to pick a port until a cash-drawer model other than "No Definida" is chosen. Left
    ''' takes at most 16 characters, so a shorter printer name never matches. When the invoice
    ''' printer name starts with "Impresora Fiscal", the port dialog gets an extra note to use the
    ''' fiscal printer.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If cmbgavetamodelo.Text = "No Definida" Or cmbgavetamodelo.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Gaveta"
        Dim getFiscal As String = Microsoft.VisualBasic.Left(Me.cmfacturaaqui.Text, 16)
        If getFiscal = "Impresora Fiscal" Then
            PuertosT.lblademas.Text = "** Usar Impresora Fiscal **"
        End If
        PuertosT.lbltoshow.Text = txtpuertogaveta.Text
        PuertosT.ShowDialog()
    End Sub

    ''' <summary>
    ''' Follows the same flow as the cash-drawer button, but the unset display model is spelled "No
    ''' Definido".
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If cmbdisplay.Text = "No Definido" Or cmbdisplay.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Display"
        Dim getFiscal As String = Microsoft.VisualBasic.Left(Me.cmfacturaaqui.Text, 16)
        If getFiscal = "Impresora Fiscal" Then
            PuertosT.lblademas.Text = "** Usar Impresora Fiscal **"
        End If
        PuertosT.lbltoshow.Text = txtpuertodisplay.Text
        PuertosT.ShowDialog()
    End Sub

    ''' <summary>
    ''' The scale port dialog gets no fiscal-printer note, unlike the drawer and display buttons.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If cmbbalanzadigital.Text = "No Definida" Or cmbbalanzadigital.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Balanza digital"
        PuertosT.lbltoshow.Text = txtpuertobalanza.Text
        PuertosT.ShowDialog()
    End Sub
#End Region
#Region "Datos De la Empresa para configurar"
    Private Sub txtdireccione_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdireccione.KeyPress
        If e.KeyChar = "" & Chr(13) & "" Then
            txttelefonoe.Focus()
        End If
    End Sub
#End Region


    Private Sub btnareas_Click(sender As System.Object, e As System.EventArgs) Handles btnareas.Click
        EditAreas.ShowDialog()
    End Sub

    ''' <summary>
    ''' Cancelling leaves both labels unchanged. The chosen color is stored as its signed ARGB
    ''' integer in text: opaque red, FFFF0000, becomes "-65536".
    ''' </summary>
    Private Sub btncolofbann_Click(sender As System.Object, e As System.EventArgs) Handles btncolofbann.Click
        Dim cdcolor As New ColorDialog
        Dim resp As DialogResult
        resp = cdcolor.ShowDialog
        If resp = Windows.Forms.DialogResult.OK Then
            Me.lblespcolor.BackColor = cdcolor.Color
            lblcolorbanners.Text = cdcolor.Color.ToArgb
        End If
    End Sub

End Class
