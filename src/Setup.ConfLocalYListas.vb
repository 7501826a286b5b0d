' Saves and loads the Setup form's local station settings and fills the form's choice lists.
' Conf_Local_Close writes the settings to a per-station ini file, one line per setting, each
' starting with "Ü", so a setting is identified only by its line position. CargarSetup opens the
' global database connection and checks that FIJOS returns rows. It then fills the combo boxes
' from fixed text and lookup helpers and calls Mi_carga, closes the connection, and loads country
' data, the mail-send options and the station list. LLenarMailOPTSend spreads a packed option
' string across ten checkboxes.
Imports System.IO.Ports
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Data.Common

Imports System.Drawing.Imaging
Imports DotNet_MySQLConector.C_Array


Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every local setting from the form's controls to disk in a fixed order that whatever
    ''' reads the file must follow exactly.
    ''' </summary>
    Private Sub Conf_Local_Close() 'Listo sin valores
        ' The station value YoSoy plus "_con.ini" names the file, so each station keeps its own
        ' file in the company's Data folder; with YoSoy "CAJA1" the name ends in
        ' "Data\CAJA1_con.ini".
        Dim MyPatch As String = RutaMain.ToString & EmpFolder & "Data\" & YoSoy & "_con.ini"
            Try
                ' Output mode creates the file or overwrites it, so each save rewrites every line
                ' rather than updating single values.
                FileOpen(1, MyPatch, OpenMode.Output)
                ' Concatenating a CheckState gives its numeric value, so check boxes are stored as
                ' 0, 1 or 2. Inserting, removing or reordering any PrintLine shifts every later
                ' setting to a different position.
                PrintLine(1, "Ü" & chkstartday.CheckState)
                PrintLine(1, "Ü" & chkfacturaraqui.CheckState)
                PrintLine(1, "Ü" & chkyesf2.CheckState)
                PrintLine(1, "Ü" & TxtfiscalIP.Text)
                PrintLine(1, "Ü" & chkcardaccess.CheckState)
                PrintLine(1, "Ü" & chkpreciof7.CheckState)
                PrintLine(1, "Ü" & chkYesF4.CheckState)
                PrintLine(1, "Ü" & cmbgavetamodelo.Text)
                PrintLine(1, "Ü" & txtpuertogaveta.Text)
                PrintLine(1, "Ü" & cmbdisplay.Text)
                PrintLine(1, "Ü" & txtpuertodisplay.Text)
                PrintLine(1, "Ü" & Txtpuertoprinter.Text)
                PrintLine(1, "Ü" & nucopiremote.Value)
                PrintLine(1, "Ü" & cmbbalanzadigital.Text)
                PrintLine(1, "Ü" & txtpuertobalanza.Text)
                PrintLine(1, "Ü" & TxtSerieNumberA.Text)
                PrintLine(1, "Ü" & cmfacturaaqui.Text)
                PrintLine(1, "Ü" & txtimpresorafact.Text)
                PrintLine(1, "Ü" & CmbpresuModelo.Text)
                PrintLine(1, "Ü" & txtImpresoraRemota.Text)
                PrintLine(1, "Ü" & Txtprefactura.Text)
                PrintLine(1, "Ü" & txtimpresorB.Text)
                PrintLine(1, "Ü" & txtimpresorA.Text)
                PrintLine(1, "Ü" & chkexigectrl.CheckState)
                ' Stored through LasComandasINT instead of as the combo's visible text.
                PrintLine(1, "Ü" & LasComandasINT(cmbtipoubica.Text))
                ' A fixed "0" line keeps the positions of later settings unchanged.
                PrintLine(1, "Ü0")
                PrintLine(1, "Ü" & cmbtipoCMD.Text)
                PrintLine(1, "Ü" & chkotros.CheckState)
                PrintLine(1, "Ü" & cmbremotafact.Text)
                PrintLine(1, "Ü" & chkpesoint.CheckState)
                PrintLine(1, "Ü" & cdesde.Value)
                PrintLine(1, "Ü" & ndesde.Value)
                PrintLine(1, "Ü" & imprePresupuesto.Text)
                PrintLine(1, "Ü" & cHasta.Value)
                PrintLine(1, "Ü" & nhasta.Value)
                PrintLine(1, "Ü" & txtarea.Text)
                PrintLine(1, "Ü" & txtimpresorC.Text)
                PrintLine(1, "Ü" & cmbrecip.Text)
                PrintLine(1, "Ü" & txtimpresorD.Text)
                PrintLine(1, "Ü" & txtimpresorE.Text)

                ' Empty lines and fixed "0" lines below, like this one, only hold their position
                ' so that later settings keep their index.
                PrintLine(1, "Ü")
                PrintLine(1, "Ü" & ChkBiometroMesaReemplac.CheckState)
                PrintLine(1, "Ü" & 0)
                PrintLine(1, "Ü" & chknomasclave.CheckState)
                PrintLine(1, "Ü" & chkstarptoprinter.CheckState)
                PrintLine(1, "Ü" & chkmnotifica.CheckState)
                PrintLine(1, "Ü")
                PrintLine(1, "Ü")
                PrintLine(1, "Ü0")
                PrintLine(1, "Ü" & chkcmdcomanda.CheckState)
                PrintLine(1, "Ü" & cmbtiporecibos.Text)
                PrintLine(1, "Ü")
                PrintLine(1, "Ü")
                PrintLine(1, "Ü0")
                PrintLine(1, "Ü" & chkactivarqr.CheckState)
                PrintLine(1, "Ü" & cdesde1.Value)
                PrintLine(1, "Ü" & ndesde1.Value)
                PrintLine(1, "Ü" & chasta1.Value)
                PrintLine(1, "Ü" & nhasta1.Value)
                PrintLine(1, "Ü" & cmbguiatraslado.Text)
                PrintLine(1, "Ü" & txtimpresoratraslado.Text)
                PrintLine(1, "Ü" & txtimpresorF.Text)
                PrintLine(1, "Ü" & txtimpresorG.Text)
                PrintLine(1, "Ü" & txtimpresorH.Text)
                PrintLine(1, "Ü" & txtimpresorI.Text)
                PrintLine(1, "Ü" & txtimpresorJ.Text)
                PrintLine(1, "Ü" & TxtPrintmonitoreo1.Text)
                Dim CMD1 As String
                ' Joins the ten check states into one comma-separated field; with only the first
                ' and third boxes checked it reads "1,0,1,0,0,0,0,0,0,0".
                CMD1 = chkcmdmon1.CheckState & "," & chkcmdmon2.CheckState & "," & chkcmdmon3.CheckState & "," & chkcmdmon4.CheckState & "," & chkcmdmon5.CheckState & "," & chkcmdmon6.CheckState & "," & chkcmdmon7.CheckState & "," & chkcmdmon8.CheckState & "," & chkcmdmon9.CheckState & "," & chkcmdmon10.CheckState
                PrintLine(1, "Ü" & CMD1)
                PrintLine(1, "Ü" & cmbprefactura.Text)
                ' The combo text goes through PlaINTextVPINT, the counterpart of the
                ' PlaINTextVPSTR values CargarSetup puts into this combo.
                PrintLine(1, "Ü" & PlaINTextVPINT(CmbPlantextVP.Text))
                PrintLine(1, "Ü" & CmbLectorHuellas.Text)
                PrintLine(1, "Ü" & CmbOrdenesServicio.Text)
                PrintLine(1, "Ü" & TxtPrinterOrdenservicio.Text)
                PrintLine(1, "Ü" & nutraslado.Value)
                PrintLine(1, "Ü" & TxtPrintmonitoreo2.Text)
                Dim CMD2 As String
                ' Same packing as CMD1 for the second group of ten check boxes, written on its own
                ' line.
                CMD2 = ChkcmdmonB1.CheckState & "," & ChkcmdmonB2.CheckState & "," & ChkcmdmonB3.CheckState & "," & ChkcmdmonB4.CheckState & "," & ChkcmdmonB5.CheckState & "," & ChkcmdmonB6.CheckState & "," & ChkcmdmonB7.CheckState & "," & ChkcmdmonB8.CheckState & "," & ChkcmdmonB9.CheckState & "," & ChkcmdmonB10.CheckState
                PrintLine(1, "Ü" & CMD2)
                PrintLine(1, "Ü" & NuAutodesgloseB.Value)
                PrintLine(1, "Ü" & ChkLecturaBPesoDesglose.CheckState)
                PrintLine(1, "Ü" & NuAutoBalanzaC.Value)
                PrintLine(1, "Ü" & ChkLecturaCPeso.CheckState)
                PrintLine(1, "Ü" & chkdesglosa.CheckState)

                ' Three label values are joined with "|" and five more separators follow; values
                ' "S", "D" and "P" give "S|D|P|||||", eight fields with the last five empty.
                Dim MyParamConexion As String = LblTserver.Text & "|" & LBlTdatabase.Text & "|" & LblTpassRut.Text & "|||||"
                PrintLine(1, "Ü" & MyParamConexion) 'los datos de conexion
                PrintLine(1, "Ü" & ChkSelEmpresaStart.CheckState)
                PrintLine(1, "Ü" & ChkBiometricoNo.CheckState)
                ' Marked free in the code; the fixed 0 holds the position.
                PrintLine(1, "Ü" & 0) ' libre
                PrintLine(1, "Ü" & mtime1.Text)
                PrintLine(1, "Ü" & chkMakeBackup.CheckState)
                PrintLine(1, "Ü" & ChkRecomendarBackup.CheckState)
                PrintLine(1, "Ü" & cmfacturaaquiAlterna.Text)
                PrintLine(1, "Ü" & txtimpresorafactAlterna.Text)
                PrintLine(1, "Ü0")
                PrintLine(1, "Ü" & TxtpuertoprinterAlterna.Text)
                PrintLine(1, "Ü" & TxtfiscalIPAlterna.Text)
                PrintLine(1, "Ü" & CmbOrdenCompra.Text)
                PrintLine(1, "Ü" & lblRutaPlu.Text)
                PrintLine(1, "Ü" & cmbCharacLineBal.Text)
                PrintLine(1, "Ü" & cmbEquipoDefault.Text)
                PrintLine(1, "Ü" & TxtSerieNumberB.Text)
                ' The two final zero lines close the layout; any new setting must go after them to
                ' keep existing positions.
                PrintLine(1, "Ü" & 0)
                PrintLine(1, "Ü" & 0)
                ' File number 1 is fixed, so it is released here on success and in the Catch block
                ' on failure.
                FileClose(1)
            Catch ex As Exception
                ' On error the message is reported and the handle closed; the file then holds only
                ' the lines written before the failure.
                Errores_locales(Err.Number, ex.Message, "Guardando configuración de valores locales")
                FileClose(1)
            End Try
    End Sub

    ''' <summary>
    ''' Fills the Setup form's lists and then calls Mi_carga; returns early without touching any
    ''' control if the connection cannot be opened.
    ''' </summary>
    Private Sub CargarSetup()
        'Inicializamos la conexión deseada
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            ' A failed ConectaLe leaves every list unfilled and skips Mi_carga entirely.
            Exit Sub
        Else
            ' A fresh DataTable is made on each call, while the command and adapter fields are
            ' reused and re-pointed at CoN.
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * FROM FIJOS"
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                ' Zero rows in FIJOS is reported as a missing database; Mi_carga(False) runs, but
                ' the lists stay unfilled and Mi_carga(True) is skipped.
                If MyData.Rows.Count = 0 Then
                    MsgBox("No se encuentra la Base de Datos", vbCritical + vbOKOnly, "No existe Base de datos")
                    Mi_carga(False)
                Else

                    ' Most lists are cleared before adding, so calling CargarSetup again does not
                    ' duplicate their entries.
                    cmbgavetamodelo.Items.Clear()
                    cmbgavetamodelo.Items.Add("No Definida")
                    cmbgavetamodelo.Items.Add("Genérica")
                    cmbgavetamodelo.Items.Add("IBM")

                    cmbdisplay.Items.Clear()
                    cmbdisplay.Items.Add("No Definido")
                    cmbdisplay.Items.Add("LCD 20x20")

                    CmbPlantextVP.Items.Clear()
                    CmbPlantextVP.Items.Add(PlaINTextVPSTR(0))
                    CmbPlantextVP.Items.Add(PlaINTextVPSTR(1))
                    CmbPlantextVP.Items.Add(PlaINTextVPSTR(2))

                    ' The scale list comes from Balanzas_all rather than fixed text.
                    Dim balanza As New Balanzas_all
                    balanza.PesoOnly_ListAll(cmbbalanzadigital)

                    cmbpedido.Items.Clear()
                    cmbpedido.Items.Add("Ticket")
                    cmbpedido.Items.Add("Ticket Mini")
                    cmbpedido.Items.Add("Ticket SF 40")
                    cmbpedido.Items.Add("Ticket SF 30")
                    cmbpedido.Items.Add("Carta I")

                    CmbpresuModelo.Items.Add("Estandar")
                    CmbpresuModelo.Items.Add("Completo")
                    CmbpresuModelo.Items.Add("Ticket")
                    CmbpresuModelo.Items.Add("Ticket Mini")

                    CmbOrdenesServicio.Items.Add("Estandar")
                    CmbOrdenesServicio.Items.Add("Ticket")
                    CmbOrdenesServicio.Items.Add("Ticket Mini")

                    cmbprefactura.Items.Clear()
                    cmbprefactura.Items.Add("Ticket")
                    cmbprefactura.Items.Add("Ticket Mini")

                    cmbguiatraslado.Items.Clear()
                    cmbguiatraslado.Items.Add("Estandar")
                    cmbguiatraslado.Items.Add("Completo")
                    cmbguiatraslado.Items.Add("Ticket")
                    cmbguiatraslado.Items.Add("Ticket Mini")
                    cmbguiatraslado.Items.Add("Ticket SF 40")
                    cmbguiatraslado.Items.Add("Ticket SF 30")

                    cmbremotafact.Items.Clear()
                    cmbremotafact.Items.Add("Forma Libre Carta")
                    cmbremotafact.Items.Add("Forma Libre Ticket")
                    cmbremotafact.Items.Add("Ticket Extendido Mini")
                    cmbremotafact.Items.Add("Ticket Extendido SF 40 Car")
                    cmbremotafact.Items.Add("Ticket Extendido SF 30 Car")


                    cmbtiporecibos.Items.Clear()
                    cmbtiporecibos.Items.Add("Ticket")
                    cmbtiporecibos.Items.Add("Ticket Mini")
                    cmbtiporecibos.Items.Add("Ticket SF 40")
                    cmbtiporecibos.Items.Add("Ticket SF 30")
                    cmbtiporecibos.Items.Add("Carta I")
                    cmbtiporecibos.Items.Add("No Aplica")

                    cmbtipoCMD.Items.Clear()
                    cmbtipoCMD.Items.Add("Full con Formato 40")
                    cmbtipoCMD.Items.Add("Full con Formato 30")
                    cmbtipoCMD.Items.Add("Media sin Formato 40")
                    cmbtipoCMD.Items.Add("Media sin Formato 30")
                    cmbtipoCMD.Items.Add("Mini sin Formato 40")
                    cmbtipoCMD.Items.Add("Mini sin Formato 30")

                    cmbtipoubica.Items.Clear()
                    cmbtipoubica.Items.Add("No Enviar")
                    cmbtipoubica.Items.Add("Enviar por Impresora")
                    cmbtipoubica.Items.Add("Enviar por Pantalla")

                    ' The four entries come from DevLimitCreditSTR with indices 0 to 3.
                    CmbCreditLimit.Items.Clear()
                    CmbCreditLimit.Items.Add(DevLimitCreditSTR(0))
                    CmbCreditLimit.Items.Add(DevLimitCreditSTR(1))
                    CmbCreditLimit.Items.Add(DevLimitCreditSTR(2))
                    CmbCreditLimit.Items.Add(DevLimitCreditSTR(3))

                    CmbSucursales.Items.Clear()
                    CmbSucursales.Items.Add(DevAfiliatedySucursalesSTR(0))
                    CmbSucursales.Items.Add(DevAfiliatedySucursalesSTR(1))
                    CmbSucursales.Items.Add(DevAfiliatedySucursalesSTR(2))
                    ' The selection starts on the index-0 entry; cmbfiliales below is set up the
                    ' same way.
                    CmbSucursales.Text = DevAfiliatedySucursalesSTR(0)


                    cmbfiliales.Items.Clear()
                    cmbfiliales.Items.Add(DevAfiliatedySucursalesSTR(0))
                    cmbfiliales.Items.Add(DevAfiliatedySucursalesSTR(1))
                    cmbfiliales.Items.Add(DevAfiliatedySucursalesSTR(2))
                    cmbfiliales.Text = DevAfiliatedySucursalesSTR(0)

                    ' The country code is shown in the label and then read back with Val, so a
                    ' non-numeric code becomes 0 for every lookup below.
                    lblidcountry.Text = MyCodeCountry
                    Country_list_integred(cmbcountry)
                    Dim IDforPrinter As Integer = Val(lblidcountry.Text)
                    ' Main and alternate invoice printer lists are both filled for the same
                    ' country.
                    Dev_printerInvoice_integred(cmfacturaaqui, Val(lblidcountry.Text))
                    Dev_printerInvoice_integred(cmfacturaaquiAlterna, Val(lblidcountry.Text))

                    Dev_HuellaDigitalIntegreted(CmbLectorHuellas)

                    ListarMonedas(cmbmoneda, 0)

                    Dim X As Integer
                    ' Tries contributor types 0 to 6 for the current country and adds only
                    ' non-empty names; if three of the seven come back empty, four entries are
                    ' added.
                    For X = 0 To 6
                        Dim Mycontri As String = ElTipo_Contribuyente(X, MyCodeCountry)
                        If Mycontri <> "" Then
                            cmbuseriva.Items.Add(Mycontri)
                        End If
                    Next

                    cmbcontrasenaitems.Items.Clear()
                    cmbcontrasenaitems.Items.Add(DevContrasenaDevItemSTR(0))
                    cmbcontrasenaitems.Items.Add(DevContrasenaDevItemSTR(1))
                    cmbcontrasenaitems.Items.Add(DevContrasenaDevItemSTR(2))
                    cmbcontrasenaitems.Items.Add(DevContrasenaDevItemSTR(3))


                    ' Runs after every list above is filled, with False first and then True.
                    Mi_carga(False)
                    Mi_carga(True)
                End If

                ' Reached after both the zero-row and the normal branch, so the connection is
                ' closed and the steps below run either way.
                CN_Close(CoN)
                ' Country data is filled from the label's numeric value; an empty or non-numeric
                ' label passes 0.
                RellenarDataCountry_ByID(Val(lblidcountry.Text))
                ' The packed mail options held in lbldatosenviasend are spread across the send
                ' checkboxes.
                LLenarMailOPTSend(lbldatosenviasend.Text)

                ' The station list fills cmbEquipoDefault, whose text Conf_Local_Close saves.
                ListarEstacionesAll(cmbEquipoDefault)
            Catch ex As Exception
                ' Any error is reported and closes the connection. Steps after the failing
                ' call are skipped.
                Errores_locales(Err.Number, ex.Message, "Cargando configuración del sistema")
                ' Closes the connection on the error path too, since the close in the Try block is
                ' skipped when an earlier step fails.
                CN_Close(CoN)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Maps positions in a1o to checkboxes. Position 5 fills chksend7 and position 7 fills
    ''' chksend5, as the save writes them; chksend8, chksend9 and chksend10 take positions 8 to 10.
    ''' </summary>
    Sub LLenarMailOPTSend(ByVal a1o As String)
        ' Each position is read from a1o through DevuelveParametroEmailstoSend, and the result is
        ' assigned directly as the checkbox's CheckState.
        chksend1.CheckState = DevuelveParametroEmailstoSend(1, a1o)
        chksend2.CheckState = DevuelveParametroEmailstoSend(2, a1o)
        chksend3.CheckState = DevuelveParametroEmailstoSend(3, a1o)
        chksend4.CheckState = DevuelveParametroEmailstoSend(4, a1o)
        chksend7.CheckState = DevuelveParametroEmailstoSend(5, a1o)
        chksend6.CheckState = DevuelveParametroEmailstoSend(6, a1o)
        chksend5.CheckState = DevuelveParametroEmailstoSend(7, a1o)
        chksend8.CheckState = DevuelveParametroEmailstoSend(8, a1o)
        chksend9.CheckState = DevuelveParametroEmailstoSend(9, a1o)
        chksend10.CheckState = DevuelveParametroEmailstoSend(10, a1o)
    End Sub

End Class
