' Fills the Setup form's controls from the company settings in the first row of MyData, or with
' fixed defaults when no row was found, and supplies the caption/code conversions that several
' combo boxes display. Mi_carga reads the columns and turns them into checkbox states, spinner
' values and text, raising several layout counts to a minimum and rebuilding swatch colours from
' stored ARGB integers. Each ...STR / ...INT function pair translates between a small integer code
' and a combo caption, and the INT side returns the code that the STR side started from.
' RellenarDataCountry_ByID refreshes the country labels, the contributor-type list and the invoice
' printer choices from Prod_listados for one country code.
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When okfind is True only MyData.Rows(0) is read, so MyData must then hold at least one row;
    ''' when False, fixed defaults are written and MyData is not touched. Spinners receive Val
    ''' results, which turn empty or non-numeric text into 0, and a NumericUpDown raises an error
    ''' when a value falls outside its Minimum/Maximum.
    ''' </summary>
    Private Sub Mi_carga(ByVal okfind As Boolean)
        If okfind = True Then
            lblbasever.Text = MyData.Rows(0).Item("hdbmysqlversion").ToString
            txtnameenpresa.Text = MyData.Rows(0).Item("hempresaf").ToString()
            ' A leading "%" marks the stored value as encoded: Remove(0, 1) strips the marker and
            ' Correo.DesEncriptarCadena receives the rest. Any other value, including an empty
            ' one, is shown as stored.
            If Microsoft.VisualBasic.Left(MyData.Rows(0).Item("hregistro").ToString(), 1) = "%" Then
                Dim conn As New Correo()
                txtrifempresa.Text = conn.DesEncriptarCadena(MyData.Rows(0).Item("hregistro").ToString().Remove(0, 1)) 'Desencriptar
            Else
                txtrifempresa.Text = MyData.Rows(0).Item("hregistro").ToString() 'Sin encriptar
            End If
            txtdireccione.Text = MyData.Rows(0).Item("hdireccion").ToString()
            txttelefonoe.Text = MyData.Rows(0).Item("htelefono").ToString()
            txtotrose.Text = MyData.Rows(0).Item("hotros").ToString()
            TxtMensajeEnFacturayNotasturayNotas.Text = MyData.Rows(0).Item("hmensaje1").ToString()
            txtmensaje2.Text = MyData.Rows(0).Item("hmensaje2").ToString()
            txtmensaje3.Text = MyData.Rows(0).Item("hmensaje3").ToString()
            TxtMensajeInAlldocsFiscales.Text = MyData.Rows(0).Item("hmensaje4").ToString()
            TxtMensajeINAlldocs.Text = MyData.Rows(0).Item("hmensaje5").ToString()


            nuservicios.Value = Val(MyData.Rows(0).Item("hservicio").ToString)
            numesas.Value = Val(MyData.Rows(0).Item("hmesas").ToString)
            nubarras.Value = Val(MyData.Rows(0).Item("hbarras").ToString)
            nudelivery.Value = Val(MyData.Rows(0).Item("hinv12").ToString)
            ' Val yields a number that is converted to the CheckState enum, so 0 gives Unchecked,
            ' 1 Checked and 2 Indeterminate.
            ChkSmsCheck.CheckState = Val(MyData.Rows(0).Item("hpor").ToString)
            chklicores.CheckState = Val(MyData.Rows(0).Item("hinv3").ToString)
            chklockventped.CheckState = Val(MyData.Rows(0).Item("hse3").ToString)

            ' Layout counts are raised to a floor before they reach the spinners, so a missing
            ' value (Val gives 0) becomes the minimum. For example, hse7 stored as "2" becomes 4,
            ' and hse8 stored as "" becomes 20. Only lower bounds are applied here.
            Dim nume As Integer = 0
            nume = Val(MyData.Rows(0).Item("hse6").ToString)
            If nume < 1 Then
                nume = 1
            End If
            nucoltable.Value = nume
            nume = Val(MyData.Rows(0).Item("hse7").ToString)
            If nume < 4 Then
                nume = 4
            End If

            nulinetable.Value = nume
            nume = Val(MyData.Rows(0).Item("hse8").ToString)

            If nume < 20 Then
                nume = 20
            End If
            numaxlinetable.Value = nume

            nume = Val(MyData.Rows(0).Item("hse9").ToString)
            If nume < 1 Then
                nume = 1
            End If
            nucoltableb.Value = nume
            nume = Val(MyData.Rows(0).Item("hse10").ToString)
            If nume < 1 Then
                nume = 1
            End If
            nulinetableb.Value = nume

            nume = Val(MyData.Rows(0).Item("hinv17").ToString)
            If nume < 20 Then
                nume = 20
            End If
            numaxlinetableb.Value = nume

            ' Same floor pattern with 48: a stored "30" is shown as 48, while a stored "60" is
            ' kept.
            nume = Val(MyData.Rows(0).Item("hinv18").ToString)
            If nume < 48 Then
                nume = 48
            End If
            nuanchoespacio.Value = nume

            chkSiPvpOtra.CheckState = Val(MyData.Rows(0).Item("hinv22").ToString)

            ' These lines cast the column text straight to CheckState without Val. A "1" becomes
            ' Checked, but text that is not numeric, such as an empty value, raises a conversion
            ' error instead of becoming 0.
            chkmesasSer.CheckState = MyData.Rows(0).Item("hinv4").ToString
            chkBarrasServ.CheckState = MyData.Rows(0).Item("hinv5").ToString
            chkDelivServ.CheckState = MyData.Rows(0).Item("hinv13").ToString

            chkexigevende.CheckState = MyData.Rows(0).Item("hvende").ToString
            chkoblibames.CheckState = MyData.Rows(0).Item("hvacio1").ToString
            chkimprimealfinal.CheckState = MyData.Rows(0).Item("himprire").ToString
            chkparkingctrl.CheckState = Val(MyData.Rows(0).Item("hvacio2").ToString)

            nudescuento.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hmasdesc").ToString)
            ' The contributor type is kept as a number in lblidcontribuye and then mapped to its
            ' caption through ElTipo_Contribuyente. That lookup uses MyCodeCountry, not the
            ' country code loaded further down.
            lblidcontribuye.Text = Val(MyData.Rows(0).Item("htipocontribuye").ToString)
            cmbuseriva.Text = ElTipo_Contribuyente(Val(lblidcontribuye.Text), MyCodeCountry)
            txtiva1.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hiva1").ToString)
            txtiva2.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hiva2").ToString)
            txtiva3.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hiva3").ToString)
            TxtUnidadTributaria.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hiva4").ToString)

            cmbmoneda.Text = MyData.Rows(0).Item("hfmone1").ToString
            txtmax1.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hvmone2").ToString)
            txtmax2.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hvmone3").ToString)


            Nutotales.Value = Val(MyData.Rows(0).Item("hndect").ToString)
            chkmonedab.CheckState = Val(MyData.Rows(0).Item("hinv19").ToString)
            txtelcin.Text = MyData.Rows(0).Item("chinel").ToString
            txtelcout.Text = MyData.Rows(0).Item("choutel").ToString
            numem.Value = Val(MyData.Rows(0).Item("chinem").ToString)
            numec.Value = Val(MyData.Rows(0).Item("chinec").ToString)


            ' A country code of 0 or 1 is replaced by CodigoCountryMain. This includes an empty
            ' column, which Val reads as 0.
            lblidcountry.Text = Val(MyData.Rows(0).Item("hback2").ToString)
            If Val(lblidcountry.Text) <= 1 Then
                lblidcountry.Text = CodigoCountryMain
            End If
            TxtApKey.Text = MyData.Rows(0).Item("hcountry").ToString
            chktiendavirtual.CheckState = Val(MyData.Rows(0).Item("hndecr").ToString)
            lbldatosenviasend.Text = MyData.Rows(0).Item("hmonsim").ToString

            txtmireten.Text = ModMain.Reemplazardecimales(MyData.Rows(0).Item("hivareten").ToString)

            chkpreciossiniva.CheckState = MyData.Rows(0).Item("hinv1").ToString
            chkAbonoToIn.CheckState = MyData.Rows(0).Item("hinv2").ToString

            chkDoNotLookHabToreserv.CheckState = Val(MyData.Rows(0).Item("hback3").ToString)
            ChkFctToInn.CheckState = Val(MyData.Rows(0).Item("hback4").ToString)
            chkExigeRefPaysAll.CheckState = Val(MyData.Rows(0).Item("hisdone").ToString)

            chkservicios.CheckState = Val(MyData.Rows(0).Item("hinv6").ToString)

            nsobregiro1.Value = Val(MyData.Rows(0).Item("hinv7").ToString)

            ' The stored integer is shown as a caption through DevLimitCreditSTR, and the branch,
            ' affiliate and item-password settings further down follow the same pattern through
            ' their own ...STR helpers.
            CmbCreditLimit.Text = DevLimitCreditSTR(Val(MyData.Rows(0).Item("hinv8").ToString))

            chkmenos.CheckState = MyData.Rows(0).Item("hinv9").ToString

            chkpvp2.CheckState = MyData.Rows(0).Item("hinv10").ToString

            chkkeyfctcredit.CheckState = MyData.Rows(0).Item("hinv20").ToString
            chkagrup.CheckState = MyData.Rows(0).Item("hinv21").ToString

            ChKCuentasenDivisas.CheckState = Val(MyData.Rows(0).Item("hinv30").ToString)
            chkimpuesto.CheckState = Val(MyData.Rows(0).Item("hinv32").ToString)
            CmbSucursales.Text = DevAfiliatedySucursalesSTR(Val(MyData.Rows(0).Item("hinv14").ToString))
            chkenddays.CheckState = Val(MyData.Rows(0).Item("hinv15").ToString)
            chkcupones.CheckState = Val(MyData.Rows(0).Item("hinv16").ToString)

            chkDelivServ.CheckState = MyData.Rows(0).Item("hinv13").ToString 'Delivery
            chklicores.CheckState = Val(MyData.Rows(0).Item("hinv3").ToString) 'CERVEZAS HELADO

            chkaplicarbloqueocompras.CheckState = Val(MyData.Rows(0).Item("hinv23").ToString)
            chkclavecompras.CheckState = Val(MyData.Rows(0).Item("hinv24").ToString)
            chkfijarprecioporcaja.CheckState = Val(MyData.Rows(0).Item("hinv26").ToString)

            nuQuickSales.Value = Val(MyData.Rows(0).Item("hinv33").ToString)
            ChkCaptahuella.CheckState = Val(MyData.Rows(0).Item("hinv35").ToString)
            ChkCaptahuellamesoneros.CheckState = Val(MyData.Rows(0).Item("hinv28").ToString)

            chkCambioVuelto.CheckState = Val(MyData.Rows(0).Item("hback1").ToString)

            chkenviar.CheckState = MyData.Rows(0).Item("hinter").ToString
            chkenviainicio.CheckState = MyData.Rows(0).Item("hinter2").ToString
            chkenviafinal.CheckState = MyData.Rows(0).Item("hinter3").ToString

            cmbcontrasenaitems.Text = DevContrasenaDevItemSTR(Val(MyData.Rows(0).Item("hse1").ToString))
            chkdescuentos.CheckState = MyData.Rows(0).Item("hse2").ToString
            chkexigemoverpto.CheckState = MyData.Rows(0).Item("hse4").ToString
            chkvpos.CheckState = Val(MyData.Rows(0).Item("hse5").ToString)

            chktasacambioprod.CheckState = Val(MyData.Rows(0).Item("hinv25").ToString)
            chkpediracc.CheckState = Val(MyData.Rows(0).Item("hinv27").ToString)
            ChKFactOtraMOneda.CheckState = Val(MyData.Rows(0).Item("hinv31").ToString)

            cmbfiliales.Text = DevAfiliatedySucursalesSTR(Val(MyData.Rows(0).Item("hinv34").ToString))

            chkprecierre.CheckState = MyData.Rows(0).Item("hinv11").ToString
            lblmodifi.Text = MyData.Rows(0).Item("hmodifica").ToString
            lblnameU.Text = MyData.Rows(0).Item("husuer").ToString

            ' Default swatches are painted first, and each stored colour below replaces its swatch
            ' only when its column is non-empty. The stored text is an ARGB integer in the form
            ' Color.ToArgb produces, so CInt followed by Color.FromArgb rebuilds the same colour;
            ' non-numeric text makes CInt fail.
            lblcolorbanners.Text = Color.DarkOliveGreen.ToArgb
            lblcolorall.Text = Color.DarkGray.ToArgb

            Panel1.BackColor = Color.DarkGray
            lblespcolor.BackColor = Color.DarkOliveGreen

            Dim Mi_color, color_fuente As String
            Mi_color = MyData.Rows(0).Item("hcolormain").ToString
            If Mi_color <> "" Then
                Dim incol As Color = Color.FromArgb(CInt(Mi_color))
                lblespcolor.BackColor = incol
            End If
            ' The label takes the stored text even when it is empty, which overwrites the default
            ' ARGB written above, while the swatch then keeps its default colour.
            lblcolorbanners.Text = Mi_color


            Mi_color = MyData.Rows(0).Item("hcolorspace").ToString
            If Mi_color <> "" Then
                Dim incol As Color = Color.FromArgb(CInt(Mi_color))
                Panel1.BackColor = incol
            End If
            lblcolorall.Text = Mi_color

            ' No default is painted for the font sample in this branch, so when the column is
            ' empty LblColorFuenteMuestra keeps whatever colour it already had.
            color_fuente = MyData.Rows(0).Item("hinv29").ToString
            If color_fuente <> "" Then
                Dim incol As Color = Color.FromArgb(CInt(color_fuente))
                LblColorFuenteMuestra.BackColor = incol

            End If

            LblcolorfuenteButton.Text = color_fuente
        Else
            ' Default branch: text fields are cleared and fixed starting values applied. Controls
            ' not listed here, such as nucoltableb, nuanchoespacio, nsobregiro1 or numem, keep
            ' their current values. Colour labels receive ARGB integers as text, the same form the
            ' load branch parses back with CInt.
            lblbasever.Text = ""
            txtnameenpresa.Text = ""
            txtrifempresa.Text = ""
            txtdireccione.Text = ""
            txttelefonoe.Text = ""
            txtotrose.Text = ""
            TxtMensajeEnFacturayNotasturayNotas.Text = ""
            txtmensaje2.Text = ""
            txtmensaje3.Text = ""
            TxtMensajeInAlldocsFiscales.Text = ""
            TxtMensajeINAlldocs.Text = ""

            nuservicios.Value = 10
            numesas.Value = 20
            nubarras.Value = 20
            nudelivery.Value = 0
            nucoltable.Value = 6
            nulinetable.Value = 10
            numaxlinetable.Value = 100
            chkAbonoToIn.CheckState = CheckState.Unchecked
            chkDoNotLookHabToreserv.CheckState = CheckState.Unchecked
            ChkFctToInn.CheckState = CheckState.Unchecked
            chkexigevende.CheckState = CheckState.Unchecked
            chkimprimealfinal.CheckState = CheckState.Unchecked


            chkoblibames.CheckState = CheckState.Unchecked

            ' Text properties here receive numeric literals, which VB converts to their string
            ' form, so nudescuento shows "0".
            nudescuento.Text = 0
            ChkCaptahuella.CheckState = CheckState.Unchecked
            ChkCaptahuellamesoneros.CheckState = CheckState.Unchecked

            ' Passing 0 selects the "Deshabilitado" caption, because DevAfiliatedySucursalesSTR
            ' maps every value other than 1 and 2 to it.
            CmbSucursales.Text = DevAfiliatedySucursalesSTR(0)
            cmbfiliales.Text = DevAfiliatedySucursalesSTR(0)
            chklockventped.CheckState = CheckState.Unchecked
            chkimpuesto.CheckState = CheckState.Unchecked

            ChkSmsCheck.CheckState = CheckState.Unchecked
            chkExigeRefPaysAll.CheckState = CheckState.Unchecked
            cmbuseriva.Text = "CONTRIBUYENTE ORDINARIO"
            txtiva1.Text = "15"
            txtiva2.Text = 0
            txtiva3.Text = 0
            TxtUnidadTributaria.Text = 0

            cmbmoneda.Text = Mone.ToString
            txtmax1.Text = 0
            txtmax2.Text = 0
            Nutotales.Value = 2
            lblidcountry.Text = 862
            TxtApKey.Text = ""
            chkpreciossiniva.CheckState = CheckState.Checked
            chkparkingctrl.CheckState = CheckState.Unchecked
            chkmesasSer.CheckState = CheckState.Unchecked
            chkBarrasServ.CheckState = CheckState.Unchecked
            chkDelivServ.CheckState = CheckState.Unchecked
            ChKFactOtraMOneda.CheckState = CheckState.Unchecked

            CmbCreditLimit.Text = DevLimitCreditSTR(0)

            chkmenos.CheckState = CheckState.Unchecked

            chkpvp2.CheckState = CheckState.Unchecked

            chkprecierre.CheckState = CheckState.Unchecked
            chkagrup.CheckState = CheckState.Unchecked
            chkcupones.CheckState = CheckState.Unchecked
            chklicores.CheckState = CheckState.Unchecked

            chkkeyfctcredit.CheckState = CheckState.Unchecked

            chkaplicarbloqueocompras.CheckState = CheckState.Unchecked
            chkclavecompras.CheckState = CheckState.Unchecked
            chkCambioVuelto.CheckState = CheckState.Unchecked

            chktasacambioprod.CheckState = CheckState.Unchecked
            chkpediracc.CheckState = CheckState.Unchecked

            chktiendavirtual.CheckState = CheckState.Unchecked
            ChKCuentasenDivisas.CheckState = CheckState.Unchecked
            chkenviar.CheckState = CheckState.Unchecked
            chkenviainicio.CheckState = CheckState.Unchecked
            chkenviafinal.CheckState = CheckState.Unchecked

            cmbcontrasenaitems.Text = DevContrasenaDevItemSTR(0)
            chkdescuentos.CheckState = CheckState.Unchecked
            chkexigemoverpto.CheckState = CheckState.Unchecked
            chkvpos.CheckState = CheckState.Unchecked

            lblmodifi.Text = ""
            lblnameU.Text = ""
            lblcolorbanners.Text = Color.Olive.ToArgb
            lblespcolor.BackColor = Color.Olive
            lblcolorall.Text = Color.DarkGray.ToArgb
            Panel1.BackColor = Color.DarkGray
            LblColorFuenteMuestra.BackColor = Color.Black
            LblcolorfuenteButton.Text = Color.Black.ToArgb

        End If

    End Sub
    ''' <summary>
    ''' Maps a rate-change option code to its caption. Codes 1 to 6 have their own caption, and
    ''' every other value, including 0 and negatives, gives "No Cambiar".
    ''' Ret_CambioTasaIfElectronicPay is the inverse, so code 4 becomes "Cambiar T1 por T3" and
    ''' comes back as 4.
    ''' </summary>
    Public Function CambioTasaIfElectronicPay(piasss As Int16) As String
        Dim ssLas As String = ""

        If piasss = 1 Then
            ssLas = "Cambiar T1 por T2 y T3"
        ElseIf piasss = 2 Then
            ssLas = "Cambiar T1 por T3 y T2"
        ElseIf piasss = 3 Then
            ssLas = "Cambiar T1 por T2"
        ElseIf piasss = 4 Then
            ssLas = "Cambiar T1 por T3"
        ElseIf piasss = 5 Then
            ssLas = "Cambiar T3 por T1 y T2"
        ElseIf piasss = 6 Then
            ssLas = "Cambiar T1 por T4"
        Else
            ssLas = "No Cambiar"
        End If

        Return ssLas
    End Function
    ''' <summary>
    ''' Inverse of CambioTasaIfElectronicPay: the text must equal one of its captions. Anything else
    ''' yields 0, the same code that "No Cambiar" stands for, so an unknown code such as 9 comes
    ''' back as 0.
    ''' </summary>
    Public Function Ret_CambioTasaIfElectronicPay(piasss As String) As Int16

        If piasss = ("Cambiar T1 por T2 y T3") Then
            Return 1
        ElseIf piasss = ("Cambiar T1 por T3 y T2") Then
            Return 2
        ElseIf piasss = ("Cambiar T1 por T2") Then
            Return 3
        ElseIf piasss = ("Cambiar T1 por T3") Then
            Return 4
        ElseIf piasss = ("Cambiar T3 por T1 y T2") Then
            Return 5
        ElseIf piasss = ("Cambiar T1 por T4") Then
            Return 6
        Else
            Return 0

        End If


    End Function


    ''' <summary>
    ''' Resolves a country name to its numeric code through Prod_listados and delegates to
    ''' RellenarDataCountry_ByID, so the name-based and code-based entry points fill the same
    ''' controls.
    ''' </summary>
    Public Sub RellenarDataCountry_byCountryName(nnombreCountry As String)
        Dim conn As New Prod_listados()
        Dim nnn As Integer = conn.Dev_Code_Countries_IntegratedINT(nnombreCountry)
        RellenarDataCountry_ByID(nnn)

    End Sub
    ''' <summary>
    ''' Fills the country labels and cmbcountry from the DataCountryIntegred record returned for
    ''' piasss, then rebuilds the contributor-type list and the invoice printer choices.
    ''' </summary>
    Public Sub RellenarDataCountry_ByID(piasss As Int32)
        Dim conn As New Prod_listados()
        Dim Dcc As DataCountryIntegred = conn.Dev_Data_Integrated_Countries(piasss)
        lblidcountry.Text = Dcc.codigoNumPaisSTR
        lblelifisc.Text = Dcc.nombreIdentificaPaisRifNitSTR
        lbltaxname.Text = Dcc.nombreIMpuestoSTR
        lblmonesimbol1.Text = Dcc.monedaSimboloLargoPaisSTR & " " & Dcc.monedaSimboloCortoPaisSTR
        cmbcountry.Text = Dcc.nombrPaisSTR
        ' The list is cleared first so repeated calls do not pile up duplicates. Indices 0 to 6
        ' are tried with the country code just written to lblidcountry, and an index whose caption
        ' comes back empty is skipped. That label must be set before this loop, since the loop
        ' reads it back with Val.
        cmbuseriva.Items.Clear()
        For yyy As Int32 = 0 To 6
            Dim iyyy As String = ElTipo_Contribuyente(yyy, Val(lblidcountry.Text))
            If iyyy <> "" Then
                cmbuseriva.Items.Add(iyyy)
            End If
        Next

        ' Hands the cmfacturaaqui control itself, together with the same country code, to
        ' Dev_printerInvoice_integred.
        conn.Dev_printerInvoice_integred(cmfacturaaqui, piasss)
    End Sub
    ''' <summary>
    ''' Caption for the setting shown in CmbSucursales and cmbfiliales: 1 and 2 are the two enabled
    ''' captions, and any other value gives "Deshabilitado".
    ''' </summary>
    Public Function DevAfiliatedySucursalesSTR(intpp As Int32) As String
        Dim resultado As String = ""
        If intpp = 1 Then
            resultado = "Habilitado con Replicación"
        ElseIf intpp = 2 Then
            resultado = "Habilitado sin Replicación"
        Else
            resultado = "Deshabilitado"
        End If
        Return resultado

    End Function
    ''' <summary>
    ''' Inverse of DevAfiliatedySucursalesSTR. Unrecognised text, and "Deshabilitado" itself, yields
    ''' 0, so a code of 5 turns into "Deshabilitado" and comes back as 0.
    ''' </summary>
    Public Function DevAfiliatedySucursalesINT(intpp As String) As Int32
        Dim resultado As Int32 = 0
        If intpp = "Habilitado con Replicación" Then
            resultado = 1
        ElseIf intpp = "Habilitado sin Replicación" Then
            resultado = 2
        Else
            resultado = 0
        End If
        Return resultado

    End Function

    ''' <summary>
    ''' Codes 1 and 2 have their own captions, and every other value, including 0 and negatives,
    ''' gives "No Enviar".
    ''' </summary>
    Public Function LasComandasSTR(piasss As Int16) As String
        Dim ssLas As String = ""
        If piasss = 1 Then
            ssLas = "Enviar por Impresora"
        ElseIf piasss = 2 Then
            ssLas = "Enviar por Pantalla"
        Else
            ssLas = "No Enviar"

        End If
        Return ssLas
    End Function
    ''' <summary>
    ''' Inverse of LasComandasSTR: the two enabled captions return 1 and 2, and "No Enviar" or any
    ''' other text returns 0.
    ''' </summary>
    Public Function LasComandasINT(piasss As String) As Int16

        If piasss = ("Enviar por Impresora") Then
            Return 1
        ElseIf piasss = ("Enviar por Pantalla") Then
            Return 2
        Else
            Return 0
        End If
    End Function


End Class
