' Handlers for a setup form that save local option checkboxes to a data file, pick printers, open
' the document-template editor and print a test kitchen order. Conf_Opt_local_Save writes one line
' per option in a fixed order, so the file's layout depends entirely on the order of its PrintLine
' calls. The template buttons load a stored layout by a prefix plus model key into a fresh
' Facturacion object, or its default, before showing the shared Plantillado dialog. The printer
' buttons share the PRT1 dialog and copy the chosen printer name into the textbox for their slot.
' btntest reads those textboxes and the comanda options to send two sample dishes to the selected
' printer or to the screen.
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Data.SqlClient

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the local option checkboxes as a positional list of lines. Each line carries no name,
    ''' so a line's meaning comes only from its position: inserting, removing or reordering any
    ''' PrintLine shifts every later value by one line.
    ''' </summary>
    Private Sub Conf_Opt_local_Save()
        'CONFIGURACION DE OPCIONES LOCALES---------------------------------------
        Dim archivo As String = RutaLocal.ToString() & EmpFolder & "Data\" & "nfopt.dat"
        Try
            ' Uses the fixed legacy file number 1; OpenMode.Output creates the file or truncates
            ' an existing one, so the whole list is rewritten on every save.
            FileOpen(1, archivo, OpenMode.Output)
            ' Each line is the "Ü" marker followed by the CheckState, which VB converts to its
            ' underlying number: Unchecked gives "Ü0", Checked "Ü1" and Indeterminate "Ü2".
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl2.CheckState) 'chl2
            PrintLine(1, "Ü" & chl3.CheckState) 'chl3
            PrintLine(1, "Ü" & chl4.CheckState) 'chl4
            PrintLine(1, "Ü" & chl5.CheckState) 'chl5
            PrintLine(1, "Ü" & chl6.CheckState) 'chl6
            PrintLine(1, "Ü" & chl7.CheckState) 'chl7
            PrintLine(1, "Ü" & chl8.CheckState) 'chl8
            PrintLine(1, "Ü" & chl9.CheckState) 'chl9
            PrintLine(1, "Ü" & chl10.CheckState) 'chl10
            PrintLine(1, "Ü" & chl11.CheckState) 'chl11
            PrintLine(1, "Ü" & chl12.CheckState) 'chl12
            PrintLine(1, "Ü" & chl13.CheckState) 'chl13
            PrintLine(1, "Ü" & chl14.CheckState) 'chl14
            PrintLine(1, "Ü" & chl15.CheckState) 'chl15
            PrintLine(1, "Ü" & chl16.CheckState) 'chl16
            PrintLine(1, "Ü" & chl17.CheckState) 'chl17
            PrintLine(1, "Ü" & chl18.CheckState) 'chl18
            PrintLine(1, "Ü" & chl19.CheckState) 'chl19
            PrintLine(1, "Ü" & chl20.CheckState) 'chl20
            PrintLine(1, "Ü" & chl21.CheckState) 'chl21
            PrintLine(1, "Ü" & chl22.CheckState) 'chl22
            PrintLine(1, "Ü" & chl23.CheckState) 'chl23
            PrintLine(1, "Ü" & chl24.CheckState) 'chl24
            PrintLine(1, "Ü" & chl25.CheckState) 'chl25
            PrintLine(1, "Ü" & chl26.CheckState) 'chl26
            PrintLine(1, "Ü" & chl27.CheckState) 'chl27
            PrintLine(1, "Ü" & chl28.CheckState) 'chl28
            PrintLine(1, "Ü" & chl29.CheckState) 'chl29
            PrintLine(1, "Ü" & chl30.CheckState) 'chl30
            PrintLine(1, "Ü" & chl31.CheckState) 'chl31
            ' From this point the written control no longer matches the trailing comment. Slots 32
            ' to 38 come from chl64 to chl70, and chl32 to chl44 follow in slots 39 to 51, so the
            ' trailing comments name file positions, not controls.
            PrintLine(1, "Ü" & chl64.CheckState) 'chl32
            PrintLine(1, "Ü" & chl65.CheckState) 'chl33
            PrintLine(1, "Ü" & chl66.CheckState) 'chl34
            PrintLine(1, "Ü" & chl67.CheckState) 'chl35
            PrintLine(1, "Ü" & chl68.CheckState) 'chl36
            PrintLine(1, "Ü" & chl69.CheckState) 'chl37
            PrintLine(1, "Ü" & chl70.CheckState) 'chl38
            PrintLine(1, "Ü" & chl32.CheckState) 'chl39
            PrintLine(1, "Ü" & chl33.CheckState) 'chl40
            PrintLine(1, "Ü" & chl34.CheckState) 'chl41
            PrintLine(1, "Ü" & chl35.CheckState) 'chl42
            PrintLine(1, "Ü" & chl36.CheckState) 'chl43
            PrintLine(1, "Ü" & chl37.CheckState) 'chl44
            PrintLine(1, "Ü" & chl38.CheckState) 'chl45
            PrintLine(1, "Ü" & chl39.CheckState) 'chl46
            PrintLine(1, "Ü" & chl40.CheckState) 'chl47
            PrintLine(1, "Ü" & chl41.CheckState) 'chl48
            PrintLine(1, "Ü" & chl42.CheckState) 'chl49
            PrintLine(1, "Ü" & chl43.CheckState) 'chl50
            PrintLine(1, "Ü" & chl44.CheckState) 'chl51
            ' Writes a fixed 1 rather than a control state, so this position always reads "Ü1"
            ' whatever the form shows.
            PrintLine(1, "Ü" & 1) 'chl51e
            PrintLine(1, "Ü" & chl46.CheckState) 'Chl52
            PrintLine(1, "Ü" & chl47.CheckState) 'Chl53
            PrintLine(1, "Ü" & chl48.CheckState) 'Chl54
            PrintLine(1, "Ü" & chl49.CheckState) 'chl55
            PrintLine(1, "Ü" & chl50.CheckState) 'chl56
            PrintLine(1, "Ü" & chl51.CheckState) 'chl51
            PrintLine(1, "Ü" & chl52.CheckState) 'chl52
            PrintLine(1, "Ü" & chl53.CheckState) 'chl53
            PrintLine(1, "Ü" & chl54.CheckState) 'chl54
            PrintLine(1, "Ü" & chl55.CheckState) 'chl55
            PrintLine(1, "Ü" & chl56.CheckState) 'chl56
            PrintLine(1, "Ü" & chl57.CheckState) 'chl57
            PrintLine(1, "Ü" & chl58.CheckState) 'chl58
            PrintLine(1, "Ü" & chl59.CheckState) 'chl59
            PrintLine(1, "Ü" & chl60.CheckState) 'chl60
            PrintLine(1, "Ü" & chl61.CheckState) 'chl61
            PrintLine(1, "Ü" & chl50e.CheckState) 'chl62
            PrintLine(1, "Ü" & chl63.CheckState) 'chl63
            PrintLine(1, "Ü" & Chl51e.CheckState) 'Chl51e
            PrintLine(1, "Ü" & Chl63e.CheckState) 'chl63e
            ' The last 27 lines, through the final PrintLine, all write chl1's state, so the file
            ' always holds 99 lines in total.
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            PrintLine(1, "Ü" & chl1.CheckState) 'chl1
            ' Closing releases file number 1 so later legacy file calls in the program can reuse
            ' it.
            FileClose(1)
        Catch ex As Exception
            ' Err.Number is passed along with the exception message and a Spanish context label
            ' describing the save step.
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
            ' Closes number 1 on failure too, so a failed write does not leave the file number
            ' held open.
            FileClose(1)
        End Try
        'CONFIGURACION DE OPCIONES LOCALES---------------------------------------
    End Sub
    ''' <summary>
    ''' Opens the shared template editor in transfer-guide mode ("Guía de Traslado"); the series and
    ''' payment-method checkboxes are disabled and chk5 and chk6 are enabled for this document type.
    ''' </summary>
    Private Sub btnconfiguratraslado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconfiguratraslado.Click

        Plantillado.lbltipo.Text = "Guía de Traslado"
        Plantillado.Chkserie.Enabled = False
        Plantillado.chkmedios.Enabled = False
        Plantillado.chk5.Enabled = True
        Plantillado.chk6.Enabled = True

        ' The layout key is "GT" plus the uppercased model name, so model "a4" looks up "GTA4".
        ' When CargarConfDoc returns False, the generic "GT" default is loaded instead.
        Dim tmp As New Facturacion
        Dim cadena As String = "GT" & cmbguiatraslado.Text.ToUpper
        If tmp.CargarConfDoc(cadena) = False Then
            tmp.CargarConfDefault("GT")
        End If

        ' The uppercased model is shown in the editor before it opens modally, so this handler
        ' resumes only after the editor closes.
        Plantillado.lblmodel.Text = cmbguiatraslado.Text.ToUpper
        Plantillado.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same printer picker as the other slots, but with UseEXDialog True, so the newer system print
    ''' dialog is shown for the transfer-guide printer.
    ''' </summary>
    Private Sub btnprinttraslado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprinttraslado.Click
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        ' Only the printer name is kept; page ranges, current page and print-to-file are all
        ' turned off because the dialog is used just to choose a device.
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresoratraslado.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Prints or displays a test comanda using the current form settings. LasComandasINT maps the
    ''' location type to a mode: 0 means undefined, 1 means printed, 2 means on screen, and any
    ''' other value does nothing.
    ''' </summary>
    Private Sub btntest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntest.Click
        Dim opc As Short = LasComandasINT(cmbtipoubica.Text)

        If opc = 0 Then 'no lo han definido
            MsgBox("¡No estan definidas las opciones de Comandas!", MsgBoxStyle.Exclamation, "Comandas no determinadas")
        Else
            ' Leaves silently when no printer model has been chosen, before any grid or shared
            ' state is touched.
            If Me.lblmodprinter.Text = "No Seleccionada" Then Exit Sub
            Dim MDGrid As New DataGridView
            ' ELocal_inicia prepares the grid's columns, which the Rows.Add calls below need
            ' because values are matched to columns by position.
            ELocal_inicia(MDGrid) 'Inicializar el MD del Local
            MDGrid.Rows.Clear()
            ' Two sample rows. The fifth value equals the first times the fourth, 3 × 150.0 =
            ' 450.0 here and 1 × 150.0 = 150.0 for the dessert. Only the first row carries a note
            ' in the last column.
            MDGrid.Rows.Add(3, "0100", "Plato especial de prueba", 150.0, 450.0, DevTaxNameSTR(1), "UNI", "producto", 0, 100, 1, "", "", "", "", "Sin sal, ni pimienta")
            MDGrid.Rows.Add(1, "0201", "Postre de la casa", 150.0, 150.0, DevTaxNameSTR(1), "UNI", "producto", 0, 100, 1, "", "", "", "", "")

            ' TipModelCMD is shared state read elsewhere, so it is cleared before appending;
            ' otherwise repeated test clicks would concatenate the model text.
            TipModelCMD.Length = 0
            TipModelCMD.Append(cmbtipoCMD.Text)

            ' The empty-label check here is separate from the "No Seleccionada" check above, so an
            ' empty label reaches this point and shows a warning.
            If opc = 1 Then
                'La cuestión de diagramar la comanda es ¿De cuántas líneas me puedo columpiar (4 ó 6) >> La variable TipModelCMD >> 6=4 ; 4=6
                If Me.lblmodprinter.Text = "" Then
                    MsgBox("¡No ha definido el modelo de las comandas!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Else
                    'PRINT COMANDA
                    Dim clstmp As New Facturacion

                    ' Maps the selected printer label to the textbox holding that printer's name.
                    ' Any label not listed, including one naming Monitoring 2, Impresora A or an
                    ' unknown slot, falls back to txtimpresorA when no branch matches.
                    Dim SelPrinterCMD As String = txtimpresorA.Text
                    If Me.lblmodprinter.Text = "Impresora Monitoreo 1" Then
                        SelPrinterCMD = TxtPrintmonitoreo1.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora Monitoreo 2" Then
                        SelPrinterCMD = TxtPrintmonitoreo2.Text

                    ElseIf Me.lblmodprinter.Text = "Impresora A" Then
                        SelPrinterCMD = txtimpresorA.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora B" Then
                        SelPrinterCMD = txtimpresorB.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora C" Then
                        SelPrinterCMD = txtimpresorC.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora D" Then
                        SelPrinterCMD = txtimpresorD.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora E" Then
                        SelPrinterCMD = txtimpresorE.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora F" Then
                        SelPrinterCMD = txtimpresorF.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora G" Then
                        SelPrinterCMD = txtimpresorG.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora H" Then
                        SelPrinterCMD = txtimpresorH.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora I" Then
                        SelPrinterCMD = txtimpresorI.Text
                    ElseIf Me.lblmodprinter.Text = "Impresora J" Then
                        SelPrinterCMD = txtimpresorJ.Text
                    Else
                        SelPrinterCMD = txtimpresorA.Text
                    End If

                    ' Sends the sample grid with fixed test values for table "150", six diners,
                    ' "Cliente final" and "Mesonero". The date and time come from the Main form's
                    ' labels, with the time passed through PrepararFormatoTimeFree. The same
                    ' printer name goes in both printer arguments.
                    clstmp.PrintComandas(189, SelPrinterCMD, CInt(1), MDGrid, Main.lblfecaja.Text, PrepararFormatoTimeFree(Main.LblHora.Text), "Mesa", "150", CStr(6), "Cliente final", "Mesonero", txtarea.Text, True, SelPrinterCMD, "")
                    'PRINT COMANDA
                End If
            ElseIf opc = 2 Then
                ' Mode 2 shows the order on screen instead of printing, so the sample grid built
                ' above is not passed to it.
                PreparComandas_OnScreen(0, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picks printer slot A, the fallback used by btntest when the printer label matches no slot.
    ''' Unlike the transfer-guide picker, it uses the older dialog style.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click 'BOTON IMPRESORA NFC
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        ' On OK the name is copied and the dialog reset for the next picker; on cancel PRT1 is
        ' disposed. Every picker button shares this PRT1 component.
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorA.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Printer slot B picker; same flow as slot A, writing to txtimpresorB.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click 'BOTON IMPRESORA NFC
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorB.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Printer slot F picker, writing to txtimpresorF.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click 'BOTON IMPRESORA NFC
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorF.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Printer slot G picker, writing to txtimpresorG.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click 'BOTON IMPRESORA NFC
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorG.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Printer slot H picker, writing to txtimpresorH.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click 'BOTON IMPRESORA NFC
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorH.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click 'BOTON IMPRESORA NFC
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorI.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Printer slot J picker, writing to txtimpresorJ.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click 'BOTON IMPRESORA NFC
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtimpresorJ.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Picks the first monitoring printer, which btntest uses when the label is "Impresora
    ''' Monitoreo 1".
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        PRT1.UseEXDialog = False
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtPrintmonitoreo1.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If
    End Sub

    Private Sub cmbtipoubica_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtipoubica.SelectedIndexChanged
        ' Reacts only while the combo has focus, so changes assigned from code, such as during
        ' form loading, do not refresh the test button.
        If cmbtipoubica.Focused = False Then Exit Sub
        ActivarButtonTest()
    End Sub

    ''' <summary>
    ''' Same template-editor flow as the transfer guide, but in account-cut mode ("Corte de
    ''' Cuenta"). The key is "PF" plus the uppercased prefactura model, for example "PFA4", with
    ''' "PF" defaults when no stored layout loads.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Plantillado.lbltipo.Text = "Corte de Cuenta"
        Plantillado.Chkserie.Enabled = False
        Plantillado.chkmedios.Enabled = False
        Plantillado.chk5.Enabled = True
        Plantillado.chk6.Enabled = True

        Dim tmp As New Facturacion
        Dim cadena As String = "PF" & cmbprefactura.Text.ToUpper
        If tmp.CargarConfDoc(cadena) = False Then
            tmp.CargarConfDefault("PF")
        End If

        Plantillado.lblmodel.Text = cmbprefactura.Text.ToUpper
        Plantillado.ShowDialog()
    End Sub

    Private Sub txtelcin_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtelcin.TextChanged

    End Sub

End Class
