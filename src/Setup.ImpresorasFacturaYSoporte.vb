' Handles the printer, invoice-output and support actions of the Setup form. Several handlers
' share the PRT1 print dialog: each sets its options, shows it, and copies the chosen printer name
' into a text box. The invoice buttons pick a fiscal, digital or template setup dialog from the
' prefix of the chosen output text. The support buttons ask for confirmation, require
' SopDeclneNot, call a SoportePrivAction method, and append a tab-separated line to a monthly log
' under the company's Cuentas folder when it succeeds. The "restore defaults" links only work
' while tlsave is enabled.
Option Strict Off
Imports MySql.Data.MySqlClient
Imports System
Imports System.IO.Directory
Imports System.Drawing.Image
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports System.Object
Imports System.Drawing.Printing

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts only digits, Backspace and Enter; any other key is replaced by Chr(0), which
    ''' suppresses it, so typing "a" adds nothing and "5" goes through.
    ''' </summary>
    Private Sub txtelcin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtelcin.KeyPress
        Dim bsjy As Char = e.KeyChar
        If Not ((bsjy < "0"c OrElse bsjy > "9"c) AndAlso (bsjy <> ControlChars.Back)) OrElse (bsjy = ControlChars.Cr) Then
        Else
            e.KeyChar = Chr(0)
        End If
        ' Enter survives the filter above, so this check still sees it and moves focus to the
        ' outgoing field.
        If e.KeyChar = Chr(13) Then txtelcout.Focus()
    End Sub
    ''' <summary>
    ''' Same digit-only filter as the incoming field; here Enter moves focus on to numem.
    ''' </summary>
    Private Sub txtelcout_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtelcout.KeyPress
        Dim bsjy As Char = e.KeyChar
        If Not ((bsjy < "0"c OrElse bsjy > "9"c) AndAlso (bsjy <> ControlChars.Back)) OrElse (bsjy = ControlChars.Cr) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then numem.Focus()
    End Sub


    ''' <summary>
    ''' Writes the product list as text or XML, depending on the chosen extension, and reports where
    ''' the file went.
    ''' </summary>
    Private Sub BtnTestVPplain_Click(sender As Object, e As EventArgs) Handles BtnTestVPplain.Click
        ' Blocks the two values that PlaINTextVPINT would turn into 0, so the file builder always
        ' gets 1 or 2 from the combo box.
        If CmbPlantextVP.Text = "No Definida" Or CmbPlantextVP.Text = "" Then
            MsgBox("¡Debe seleccionar el tipo de salida de archivo!", MsgBoxStyle.Exclamation, "Datos incompletos")
        Else
            Try
                ' The extension is turned into a code (".Txt" gives 1, ".Xml" gives 2) before it
                ' is passed on; a False result and a thrown exception show the same message, and
                ' the exception adds its own text.
                If MakeListProdTXTorXML(PlaINTextVPINT(CmbPlantextVP.Text)) Then
                    ' The reported file name joins "PRD", the company RIF and the extension, for
                    ' example PRD plus the RIF plus ".Xml".
                    MsgBox("¡El archivo se almacenó satisfactoriamente en la ruta principal del sistema, de Nombre (PRD" & RifEmpresa.ToString & CmbPlantextVP.Text & ")!", MsgBoxStyle.Information, "Proceso Satisfactorio")
                Else
                    MsgBox("¡No se pudo preparar el archivo solicitado!", MsgBoxStyle.Exclamation, "Datos incompletos")
                End If
            Catch ex As Exception
                MsgBox("¡No se pudo preparar el archivo solicitado!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Datos incompletos")

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Reverses PlaINTextVPINT, turning 1 into ".Txt" and 2 into ".Xml"; every other code,
    ''' including 0, gives "No Definida", which the test button treats as unset.
    ''' </summary>
    Function PlaINTextVPSTR(ByVal nlip As Integer) As String
        If nlip = 1 Then
            Return ".Txt"
        ElseIf nlip = 2 Then
            Return ".Xml"
        Else
            Return "No Definida"
        End If
    End Function
    ''' <summary>
    ''' The match is exact and case-sensitive, so ".txt" or "Txt" gives 0 just like any unknown
    ''' value.
    ''' </summary>
    Function PlaINTextVPINT(ByVal nlip As String) As Integer
        If nlip = ".Txt" Then
            Return 1
        ElseIf nlip = ".Xml" Then
            Return 2
        Else
            Return 0
        End If
    End Function


    Private Sub BtnOrdenServicio_Click(sender As Object, e As EventArgs) Handles BtnOrdenServicio.Click

    End Sub

    ''' <summary>
    ''' PRT1 is shared by every printer button, so each handler sets all five options itself instead
    ''' of relying on what an earlier handler left. Page ranges, help and print-to-file are turned
    ''' off because only a printer name is wanted.
    ''' </summary>
    Private Sub BtnSelectprintordencser_Click(sender As Object, e As EventArgs) Handles BtnSelectprintordencser.Click
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only the printer name is kept; Reset then puts PRT1's properties back to their
            ' defaults for the next caller.
            TxtPrinterOrdenservicio.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other printer pickers but with UseEXDialog set to False, so the older style
    ''' of print dialog is shown; the result goes into the second monitoring printer box.
    ''' </summary>
    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtPrintmonitoreo2.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The tab is restored only while tlsave is enabled and the user does not answer No; MsgBox
    ''' returns 7 for No.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If Not tlsave.Enabled Then Exit Sub
        Dim digm As Int16 = (MsgBox("¿Desea Restaurar los Valores por defecto de esta pestaña?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restaurar Valores de Pestaña"))
        If digm = 7 Then Exit Sub
        Txtprefactura.Text = ""
        txtimpresoratraslado.Text = ""
        nutraslado.Value = 0.0
    End Sub

    ''' <summary>
    ''' Clears the order, budget and service-order printer fields after the same edit-mode check and
    ''' confirmation.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        If Not tlsave.Enabled Then Exit Sub
        Dim digm As Int16 = (MsgBox("¿Desea Restaurar los Valores por defecto de esta pestaña?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restaurar Valores de Pestaña"))
        If digm = 7 Then Exit Sub
        txtimpresorapedi.Text = ""
        imprePresupuesto.Text = ""
        TxtPrinterOrdenservicio.Clear()
    End Sub

    ''' <summary>
    ''' Clears both monitoring printers, the ten printers A to J, both rows of ten command-monitor
    ''' checkboxes, the comanda checkbox and the printer-model label.
    ''' </summary>
    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        If Not tlsave.Enabled Then Exit Sub
        Dim digm As Int16 = (MsgBox("¿Desea Restaurar los Valores por defecto de esta pestaña?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restaurar Valores de Pestaña"))
        If digm = 7 Then Exit Sub
        TxtPrintmonitoreo1.Clear()
        TxtPrintmonitoreo2.Clear()
        txtimpresorA.Text = ""
        txtimpresorB.Text = ""
        txtimpresorC.Text = ""
        txtimpresorD.Text = ""
        txtimpresorE.Text = ""
        txtimpresorF.Text = ""
        txtimpresorG.Text = ""
        txtimpresorH.Text = ""
        txtimpresorI.Text = ""
        txtimpresorJ.Text = ""
        chkcmdmon1.CheckState = CheckState.Unchecked
        chkcmdmon2.CheckState = CheckState.Unchecked
        chkcmdmon3.CheckState = CheckState.Unchecked
        chkcmdmon4.CheckState = CheckState.Unchecked
        chkcmdmon5.CheckState = CheckState.Unchecked
        chkcmdmon6.CheckState = CheckState.Unchecked
        chkcmdmon7.CheckState = CheckState.Unchecked
        chkcmdmon8.CheckState = CheckState.Unchecked
        chkcmdmon9.CheckState = CheckState.Unchecked
        chkcmdmon10.CheckState = CheckState.Unchecked
        ChkcmdmonB1.CheckState = CheckState.Unchecked
        ChkcmdmonB2.CheckState = CheckState.Unchecked
        ChkcmdmonB3.CheckState = CheckState.Unchecked
        ChkcmdmonB4.CheckState = CheckState.Unchecked
        ChkcmdmonB5.CheckState = CheckState.Unchecked
        ChkcmdmonB6.CheckState = CheckState.Unchecked
        ChkcmdmonB7.CheckState = CheckState.Unchecked
        ChkcmdmonB8.CheckState = CheckState.Unchecked
        ChkcmdmonB9.CheckState = CheckState.Unchecked
        ChkcmdmonB10.CheckState = CheckState.Unchecked
        chkcmdcomanda.CheckState = CheckState.Unchecked
        lblmodprinter.Text = ""
    End Sub

    ''' <summary>
    ''' The PLU dialog for weight-code scales opens only while the weight-code option is checked.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        If chkpesoint.CheckState = CheckState.Unchecked Then MsgBox("¡No esta activada la Opción de Balanzas Código - Peso!", MsgBoxStyle.Exclamation, "Configuración de PLU en Balanzas Código - Peso") : Exit Sub
        BalStreCon.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the server, database and password-path labels into DataTicketServer before showing
    ''' it, so the dialog opens with the current values; nothing happens while chkdesglosa is
    ''' unchecked.
    ''' </summary>
    Private Sub BtnConfig_Click(sender As Object, e As EventArgs) Handles BtnConfig.Click
        If chkdesglosa.CheckState = CheckState.Unchecked Then Exit Sub
        DataTicketServer.Txtserver.Text = LblTserver.Text
        DataTicketServer.Txtdatabase.Text = LBlTdatabase.Text
        DataTicketServer.TxtRutPass.Text = LblTpassRut.Text
        DataTicketServer.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the chosen colour on the sample label and stores it as its signed ARGB integer,
    ''' converted to text because Option Strict is off.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        Dim colot As New ColorDialog
        If colot.ShowDialog() = DialogResult.OK Then
            LblColorFuenteMuestra.BackColor = colot.Color
            LblcolorfuenteButton.Text = colot.Color.ToArgb
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen background colour in lblcolorall as its ARGB integer text, in the same
    ''' form as the font colour.
    ''' </summary>
    Private Sub btncolorespace_Click(sender As Object, e As EventArgs) Handles btncolorespace.Click
        Dim colot As New ColorDialog
        If colot.ShowDialog() = DialogResult.OK Then
            Panel1.BackColor = colot.Color
            Dim vlin As String = colot.Color.ToArgb
            Dim color_fromrgb As Color = Color.FromName(vlin)
            lblcolorall.Text = vlin
        End If
    End Sub

    ''' <summary>
    ''' Restores this tab's defaults without asking first, unlike the printer tabs; only the
    ''' edit-mode check applies.
    ''' </summary>
    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        If Not tlsave.Enabled Then Exit Sub
        chkmnotifica.Checked = False
        chkYesF4.Checked = True
        chkyesf2.Checked = True
        chkpreciof7.Checked = True
        chknomasclave.Checked = True
        ChkSelEmpresaStart.Checked = False
    End Sub

    ''' <summary>
    ''' PreparaCosa(False) is called before CajaMain is shown, so the dialog is prepared before it
    ''' opens.
    ''' </summary>
    Private Sub BtnCajas_Click(sender As Object, e As EventArgs) Handles BtnCajas.Click
        CajaMain.PreparaCosa(False)
        CajaMain.ShowDialog()
    End Sub

    Private Sub BtnMakeMedios_Click(sender As Object, e As EventArgs) Handles BtnMakeMedios.Click
        ConfMediosPagos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Picks the setup dialog from the prefix of the chosen output: the first 16 characters
    ''' matching "Impresora Fiscal" open the fiscal setup, the first 15 matching "Factura Digital"
    ''' open the digital invoice setup, and anything else opens the template editor for "Factura".
    ''' An empty choice does nothing.
    ''' </summary>
    Private Sub btnconfigfactura_Click(sender As Object, e As EventArgs) Handles btnconfigfactura.Click
        If cmfacturaaqui.Text = "" Then Exit Sub
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            ' The fiscal dialog learns which model to set up only through this label, so it must
            ' be set before ShowDialog.
            Conffiscal.Label2.Text = cmfacturaaqui.Text
            Conffiscal.ShowDialog()
        ElseIf Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 15) = "Factura Digital" Then
            Fact_digi_config.PreparaEntorno(cmfacturaaqui.Text)
            Fact_digi_config.ShowDialog()
        Else
            Plantillado.PreparaEntornoPlantilla("Factura", cmfacturaaqui.Text)
            Plantillado.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same prefix dispatch as the main invoice, driven by the alternate invoice output choice.
    ''' </summary>
    Private Sub btnconfigfacturaAlterna_Click(sender As Object, e As EventArgs) Handles btnconfigfacturaAlterna.Click
        If cmfacturaaquiAlterna.Text = "" Then Exit Sub
        If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16) = "Impresora Fiscal" Then
            Conffiscal.Label2.Text = cmfacturaaquiAlterna.Text
            Conffiscal.ShowDialog()
        ElseIf Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 15) = "Factura Digital" Then
            Fact_digi_config.PreparaEntorno(cmfacturaaquiAlterna.Text)
            Fact_digi_config.ShowDialog()
        Else
            Plantillado.PreparaEntornoPlantilla("Factura", cmfacturaaquiAlterna.Text)
            Plantillado.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' A fiscal printer prints the invoices itself, so choosing a separate Windows printer is
    ''' refused while the main output is fiscal.
    ''' </summary>
    Private Sub Btnprinterfactura_Click(sender As Object, e As EventArgs) Handles btnprinterfactura.Click
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then MsgBox("Esta utilizando actualmente una impresora fiscal" & vbCrLf & "¡No puede utilizar otra impresora para facturar!", MsgBoxStyle.Exclamation, "Seleción de Impresoras") : Exit Sub
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorafact.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same refusal and picker as the main invoice printer, checked against the alternate output.
    ''' </summary>
    Private Sub btnprinterfacturaAlterna_Click(sender As Object, e As EventArgs) Handles btnprinterfacturaAlterna.Click
        If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16) = "Impresora Fiscal" Then MsgBox("Esta utilizando actualmente una impresora fiscal" & vbCrLf & "¡No puede utilizar otra impresora para facturar!", MsgBoxStyle.Exclamation, "Seleción de Impresoras") : Exit Sub
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorafactAlterna.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The remote copy has only two branches, fiscal or template; a digital-invoice prefix has no
    ''' branch here and goes to the template editor as "Factura Remota".
    ''' </summary>
    Private Sub btnconfigcopiafact_Click(sender As Object, e As EventArgs) Handles btnconfigcopiafact.Click
        If cmbremotafact.Text = "" Then Exit Sub
        If Microsoft.VisualBasic.Left(cmbremotafact.Text, 16) = "Impresora Fiscal" Then
            Conffiscal.Label2.Text = cmbremotafact.Text
            Conffiscal.ShowDialog()
        Else
            Plantillado.PreparaEntornoPlantilla("Factura Remota", cmbremotafact.Text)
            Plantillado.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Chooses the remote invoice printer; unlike the main invoice printer, there is no fiscal
    ''' check here.
    ''' </summary>
    Private Sub btnprintercopiafactura_Click(sender As Object, e As EventArgs) Handles btnprintercopiafactura.Click
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtImpresoraRemota.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A port can only be picked after a fiscal model is chosen, since the port dialog is told it
    ''' is serving "Impresora Fiscal".
    ''' </summary>
    Private Sub BtnFiscalPortAdd_Click(sender As Object, e As EventArgs) Handles BtnFiscalPortAdd.Click
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) <> "Impresora Fiscal" Then
            MsgBox("¡Debe seleccionar el modelo de IMPRESORA FISCAL antes de seleccionar el puerto!", MsgBoxStyle.Information, "Impresora fiscal sin definir")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Impresora Fiscal"
        PuertosT.lbltoshow.Text = Txtpuertoprinter.Text
        PuertosT.ShowDialog()
        ' The port text is read after the dialog closes: only the value "IP" makes the address box
        ' editable; any other port locks it and clears the address so no stale IP is kept.
        If Txtpuertoprinter.Text = "IP" Then
            TxtfiscalIP.ReadOnly = False
        Else
            TxtfiscalIP.ReadOnly = True
            TxtfiscalIP.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Alternate-invoice copy of the fiscal port selection, using the alternate port and IP boxes.
    ''' </summary>
    Private Sub BtnFiscalPortAddAlterna_Click(sender As Object, e As EventArgs) Handles BtnFiscalPortAddAlterna.Click
        If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16) <> "Impresora Fiscal" Then
            MsgBox("¡Debe seleccionar el modelo de IMPRESORA FISCAL antes de seleccionar el puerto!", MsgBoxStyle.Information, "Impresora fiscal sin definir")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Impresora Fiscal"
        PuertosT.lbltoshow.Text = TxtpuertoprinterAlterna.Text
        PuertosT.ShowDialog()
        If TxtpuertoprinterAlterna.Text = "IP" Then
            TxtfiscalIPAlterna.ReadOnly = False
        Else
            TxtfiscalIPAlterna.ReadOnly = True
            TxtfiscalIPAlterna.Text = ""
        End If
    End Sub

    Private Sub TxtUnidadTributaria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtUnidadTributaria.KeyPress
        ' A dot or comma is first replaced by the character whose code Cambiadecimales returns,
        ' and is then filtered like any other key.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            ' Digits, Backspace, Enter, comma and dot pass; anything else becomes ChrW(0) and is
            ' dropped.
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        ' Keys.Enter is 13, the same value as the carriage return let through above, so Enter
        ' moves focus to the currency box.
        If e.KeyChar = ChrW(Keys.Enter) Then cmbmoneda.Focus()
    End Sub

    Private Sub TxtUnidadTributaria_LostFocus(sender As Object, e As EventArgs) Handles TxtUnidadTributaria.LostFocus
        ' Text that does not parse as a number, including an empty box, is replaced by 0, so the
        ' field always holds a number after it loses focus.
        If Not IsNumeric(TxtUnidadTributaria.Text) Then TxtUnidadTributaria.Text = 0
    End Sub

    Private Sub BtnResetKets_Click(sender As Object, e As EventArgs) Handles BtnResetKets.Click
        ' Resets every user's password only after a Yes answer and after SopDeclneNot returns
        ' True, in that order.
        Dim kds As Int16 = MsgBox("¿Desea resetear todas las claves y accesos de seguridad?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Resetear Claves")
        If kds = 7 Then Exit Sub
        If Not SopDeclneNot Then Exit Sub
        Dim makesoport As New SoportePrivAction
        If makesoport.YouClearPasword Then
            ' The log file name takes the cash-date label from its fourth character on and removes
            ' the slashes; for a label of the form dd/mm/yyyy this leaves mmyyyy, so entries go to
            ' one Log<mmyyyy>.log per month. Fields are date, time, user, shift operator, station,
            ' action and Windows user, separated by tabs.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Microsoft.VisualBasic.Mid(Main.lblfecaja.Text, 4), "/", "") & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Cambio maestro de Password(Todos los Uusarios)" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("¡Cambio realizado Satisfactoriamente!", MsgBoxStyle.Information, "Cambio Realizado en Cliente")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub btnAtrasar1_Click(sender As Object, e As EventArgs) Handles btnAtrasar1.Click
        ' The answer is kept in kds2 but checked only after SopDeclneNot, so that check runs even
        ' when the user answers No.
        Dim kds2 = MsgBox("¿Esta seguro que desea atrasar 1 nivel de la versión de la Base de Datos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Atrasar Versión Base de Datos")
        If Not SopDeclneNot Then Exit Sub
        If kds2 = vbNo Then Exit Sub
        Dim makesoport As New SoportePrivAction
        ' Calls UpGradeDataBase with 1, and the result is reported as a one-level step back of the
        ' database version; a log entry is written only when it returns True.
        If makesoport.UpGradeDataBase(1) Then
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Microsoft.VisualBasic.Mid(Main.lblfecaja.Text, 4), "/", "") & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("Base de Datos atrasada a 1 nivel Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    ''' <summary>
    ''' The date repair is refused while the day is still started; Main.UpdateHeres runs before any
    ''' warning is shown.
    ''' </summary>
    Private Sub BtnFechafix_Click(sender As Object, e As EventArgs) Handles BtnFechafix.Click
        If Main.lblestado.Text = "Iniciado" Then MsgBox("¡El día debe estar Finalizado!", MsgBoxStyle.Exclamation, "Solución de Problemas") : Exit Sub
        Main.UpdateHeres()
        MsgBox("¡Esta función es solo para corregir errores derivados por la finalización incorrecta del día!", MsgBoxStyle.Critical, "Solucionar error de fecha")
        ' The confirmation shows today's date because the repair restarts the program on that
        ' date, which is also written into the log entry.
        Dim kdso = MsgBox("El Sistema quedará Iniciado con la fecha " & Date.Today.Date & vbCrLf & "¿Confirme que desea corregir la fecha del programa?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Error en la fecha de programa")
        If kdso = vbNo Then Exit Sub
        If Not SopDeclneNot Then Exit Sub
        Dim makesoport As New SoportePrivAction
        If makesoport.RsetearFecha(Date.Today.Date) Then
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Microsoft.VisualBasic.Mid(Main.lblfecaja.Text, 4), "/", "") & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación de fecha del programa(" & Date.Today.Date & ")" & vbTab & UsuarioWin & vbTab & "")
            MsgBox("Reparación realizada Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub btnImplemenCtrlCobro_Click(sender As Object, e As EventArgs) Handles btnImplemenCtrlCobro.Click
        ' The cash date from Main is copied into the collection-control dialog before it opens, so
        ' the control starts on the current working day.
        Dim kdsd As Int16 = MsgBox("¿Crear un control de cobro?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Control de cobro")
        If kdsd = vbNo Then Exit Sub
        ccobro.date1.Text = Main.lblfecaja.Text
        ccobro.ShowDialog()
    End Sub

    ''' <summary>
    ''' After confirmation, DBloquercorre(True) is called, the view moves to the first main tab and
    ''' the fourth global tab, and the action is logged. The log entry is written whether or not
    ''' anything is changed afterwards.
    ''' </summary>
    Private Sub BtnCorrlativoFix_Click(sender As Object, e As EventArgs) Handles BtnCorrlativoFix.Click
        Dim Jkde = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbCrLf & "Confirme, Si desea continuar", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Modificar Correlativos")
        If Jkde = vbNo Then Exit Sub
        DBloquercorre(True)
        Me.TabMain.SelectTab(0)
        Me.TabGlobal.SelectTab(3)
        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Microsoft.VisualBasic.Mid(Main.lblfecaja.Text, 4), "/", "") & ".log", Main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Modificar Correlativos(" & ")" & vbTab & UsuarioWin & vbTab & "Modificar Correlativos")
    End Sub

    ''' <summary>
    ''' After confirmation, enables the three tax-rate fields and the country and tax-use combos on
    ''' the same tab; unlike the sequence-number change, nothing is logged here.
    ''' </summary>
    Private Sub BtnEditTax_Click(sender As Object, e As EventArgs) Handles BtnEditTax.Click
        Dim Jkde = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbCrLf & "Confirme, Si desea continuar", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Modificar Tasas de Impuestos")
        If Jkde = vbNo Then Exit Sub
        Me.TabMain.SelectTab(0)
        Me.TabGlobal.SelectTab(3)
        txtiva1.Enabled = True
        txtiva2.Enabled = True
        txtiva3.Enabled = True
        cmbcountry.Enabled = True
        cmbuseriva.Enabled = True
    End Sub

End Class
