Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the settings: the lists and the fijos row (CargarSetup), this workstation's file
    ''' (Conf_Local_Open), the menu options (Conf_Opt_local_Open), the images, the document
    ''' counters and the mail settings.
    ''' </summary>
    Private Sub Setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The separator list is filled first so the value read from the file selects its entry.
        IniciarCaracterBalqrStar()
        ' CargarSetup fills the lists and puts the fijos row on screen. If its connection fails it
        ' leaves at once, and the steps below still run against empty lists.
        CargarSetup()
        ' Runs after CargarSetup so the workstation file's values replace what the lists and the
        ' fijos row put on screen. With no file, those stay.
        Conf_Local_Open()
        Conf_Opt_local_Open()
        CargarImagenes()
        TraerCorrelativos()
        abrirCF_CorreoLocal()
    End Sub

    Private Sub Setup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' "Guardar los Cambios y Salir": stores the values of the fijos row, this workstation's file
    ''' and the menu options, reloads them into the program and closes.
    ''' </summary>
    Private Sub tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        ' Only a No answer leaves here, and the screen stays open with its edits.
        Dim resp As Short = MsgBox("¿Desea guardar los cambios de la configuración?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Guardar configuración")
        If resp = vbNo Then Exit Sub
        ' OrElse skips the second update when the first fails. If the second fails, the first
        ' update has already been stored. In either case the workstation file and the menu options
        ' are not written.
        If Not GuardarFijosSetup() OrElse Not GuardarOpcionesFijosSetup() Then
            MsgBox("¡No se pudo guardar la configuración en la Base de Datos!", MsgBoxStyle.Exclamation, "Guardar configuración")
            Exit Sub
        End If
        ' Rewrites the workstation file whole from the screen. A write error there is only
        ' reported, so the save goes on to the next steps.
        Conf_Local_Close()
        Conf_Opt_local_Save()
        ' The values are reloaded only after both the database and the files are written, so the
        ' program reads back what was just stored.
        CargarSetupValues()
        ModMain.CONF_LOCAL_open()
        AuditoriadeCambiosMakes("Configuración|Guardado|Valores del sistema modificados")
        tlsave.Enabled = False
        MsgBox("¡Configuración almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Guardar configuración")
        Me.Close()
    End Sub

    ''' <summary>
    ''' The document counters and sequences take whole numbers only: digits, Backspace and Enter
    ''' pass, any other key is dropped.
    ''' </summary>
    Private Sub Correlativos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress, TxtNotadeentrega.KeyPress,
            TxtSecuencia1.KeyPress, TxtSecuencia2.KeyPress, TxtSecuencia3.KeyPress, TxtSecuencia4.KeyPress, TxtSecuencia5.KeyPress,
            TxtSecuencia6.KeyPress, TxtSecuencia7.KeyPress, txtajustafn.KeyPress, txtboletas.KeyPress, txtcomandas.KeyPress, txtdebfn.KeyPress,
            txtempty1.KeyPress, txtempty2.KeyPress, txtfacn.KeyPress, txtnumcompras.KeyPress, txtordencompra.KeyPress, txtpedidos.KeyPress,
            txtpresfn.KeyPress, txtrecepcionmercancia.KeyPress, txtrecibointerno.KeyPress, txttiquetepos.KeyPress, txttrasfn.KeyPress, txtventafn.KeyPress
        Dim bsjy As Char = e.KeyChar
        ' Setting KeyChar to Chr(0) drops the key. For example, "-" or "." never reaches the box,
        ' while Backspace and Enter pass unchanged.
        If (bsjy < "0"c OrElse bsjy > "9"c) AndAlso bsjy <> ControlChars.Back AndAlso bsjy <> ControlChars.Cr Then e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Reads this workstation's file (LeerConfLocal) back into the screen, line by line in the order
    ''' Conf_Local_Close writes it. A missing file leaves the screen as CargarSetup filled it.
    ''' </summary>
    Private Sub Conf_Local_Open()
        ' Each entry is the value of one line, in the order Conf_Local_Close writes its 100 lines.
        ' Indexes 25, 40, 42, 46 to 48, 51 to 53, 84, 90, 98 and 99 are the filler lines and are
        ' not read. Every index up to 97 is read, so the list must hold at least 98 entries.
        Dim v As List(Of String) = LeerConfLocal()
        If v Is Nothing Then Exit Sub
        PonerMarca(chkstartday, v(0))
        PonerMarca(chkfacturaraqui, v(1))
        PonerMarca(chkyesf2, v(2))
        TxtfiscalIP.Text = v(3)
        PonerMarca(chkcardaccess, v(4))
        PonerMarca(chkpreciof7, v(5))
        PonerMarca(chkYesF4, v(6))
        cmbgavetamodelo.Text = v(7)
        txtpuertogaveta.Text = v(8)
        cmbdisplay.Text = v(9)
        txtpuertodisplay.Text = v(10)
        Txtpuertoprinter.Text = v(11)
        PonerNumero(nucopiremote, v(12))
        cmbbalanzadigital.Text = v(13)
        txtpuertobalanza.Text = v(14)
        TxtSerieNumberA.Text = v(15)
        cmfacturaaqui.Text = v(16)
        txtimpresorafact.Text = v(17)
        CmbpresuModelo.Text = v(18)
        txtImpresoraRemota.Text = v(19)
        Txtprefactura.Text = v(20)
        txtimpresorB.Text = v(21)
        txtimpresorA.Text = v(22)
        PonerMarca(chkexigectrl, v(23))
        cmbtipoubica.Text = LasComandasSTR(CShort(Val(v(24))))
        cmbtipoCMD.Text = v(26)
        PonerMarca(chkotros, v(27))
        cmbremotafact.Text = v(28)
        PonerMarca(chkpesoint, v(29))
        PonerNumero(cdesde, v(30))
        PonerNumero(ndesde, v(31))
        imprePresupuesto.Text = v(32)
        PonerNumero(cHasta, v(33))
        PonerNumero(nhasta, v(34))
        txtarea.Text = v(35)
        txtimpresorC.Text = v(36)
        cmbrecip.Text = v(37)
        txtimpresorD.Text = v(38)
        txtimpresorE.Text = v(39)
        PonerMarca(ChkBiometroMesaReemplac, v(41))
        PonerMarca(chknomasclave, v(43))
        PonerMarca(chkstarptoprinter, v(44))
        PonerMarca(chkmnotifica, v(45))
        PonerMarca(chkcmdcomanda, v(49))
        cmbtiporecibos.Text = v(50)
        PonerMarca(chkactivarqr, v(54))
        PonerNumero(cdesde1, v(55))
        PonerNumero(ndesde1, v(56))
        PonerNumero(chasta1, v(57))
        PonerNumero(nhasta1, v(58))
        cmbguiatraslado.Text = v(59)
        txtimpresoratraslado.Text = v(60)
        txtimpresorF.Text = v(61)
        txtimpresorG.Text = v(62)
        txtimpresorH.Text = v(63)
        txtimpresorI.Text = v(64)
        txtimpresorJ.Text = v(65)
        TxtPrintmonitoreo1.Text = v(66)
        PonerMarcas({chkcmdmon1, chkcmdmon2, chkcmdmon3, chkcmdmon4, chkcmdmon5, chkcmdmon6, chkcmdmon7, chkcmdmon8, chkcmdmon9, chkcmdmon10}, v(67))
        cmbprefactura.Text = v(68)
        CmbPlantextVP.Text = PlaINTextVPSTR(CInt(Val(v(69))))
        CmbLectorHuellas.Text = v(70)
        CmbOrdenesServicio.Text = v(71)
        TxtPrinterOrdenservicio.Text = v(72)
        PonerNumero(nutraslado, v(73))
        TxtPrintmonitoreo2.Text = v(74)
        PonerMarcas({ChkcmdmonB1, ChkcmdmonB2, ChkcmdmonB3, ChkcmdmonB4, ChkcmdmonB5, ChkcmdmonB6, ChkcmdmonB7, ChkcmdmonB8, ChkcmdmonB9, ChkcmdmonB10}, v(75))
        PonerNumero(NuAutodesgloseB, v(76))
        PonerMarca(ChkLecturaBPesoDesglose, v(77))
        PonerNumero(NuAutoBalanzaC, v(78))
        PonerMarca(ChkLecturaCPeso, v(79))
        PonerMarca(chkdesglosa, v(80))
        ' Server, database and password of the scale's ticket data: "srv|db|pwd|||||".
        Dim cnx() As String = Split(v(81) & "||", "|")
        LblTserver.Text = cnx(0)
        LBlTdatabase.Text = cnx(1)
        LblTpassRut.Text = cnx(2)
        PonerMarca(ChkSelEmpresaStart, v(82))
        PonerMarca(ChkBiometricoNo, v(83))
        ' An empty line keeps mtime1's current value. Without this check, Val would give 0 and
        ' PonerNumero would drop the control to its minimum.
        If v(85) <> "" Then PonerNumero(mtime1, v(85))
        PonerMarca(chkMakeBackup, v(86))
        PonerMarca(ChkRecomendarBackup, v(87))
        cmfacturaaquiAlterna.Text = v(88)
        txtimpresorafactAlterna.Text = v(89)
        TxtpuertoprinterAlterna.Text = v(91)
        TxtfiscalIPAlterna.Text = v(92)
        CmbOrdenCompra.Text = v(93)
        lblRutaPlu.Text = v(94)
        ' An empty line keeps the separator that IniciarCaracterBalqrStar preselected, instead of
        ' blanking the combo.
        If v(95) <> "" Then cmbCharacLineBal.Text = v(95)
        cmbEquipoDefault.Text = v(96)
        TxtSerieNumberB.Text = v(97)
    End Sub

    ''' <summary>
    ''' A check state stored as its number: 0 unchecked, 1 checked, 2 indeterminate.
    ''' </summary>
    Private Sub PonerMarca(ByVal chk As CheckBox, ByVal valor As String)
        ' Val reads only the leading number, so empty or non-numeric text gives 0, and CInt
        ' rounds. For example, "1" checks the box, "1.9" becomes 2 (indeterminate), and "3" or
        ' "-1" falls back to 0, unchecked.
        Dim n As Integer = CInt(Val(valor))
        If n < 0 Or n > 2 Then n = 0
        chk.CheckState = CType(n, CheckState)
    End Sub

    ''' <summary>
    ''' The comma-separated check states of a monitor printer's commands, e.g. "1,0,0,1".
    ''' </summary>
    Private Sub PonerMarcas(ByVal chks() As CheckBox, ByVal valor As String)
        ' A missing position counts as "0", so a short or empty value never throws. For example,
        ' "1,0" checks the first box and leaves the other nine unchecked.
        Dim partes() As String = Split(valor, ",")
        For i As Integer = 0 To chks.Length - 1
            ' Split of an empty string gives one empty element, which PonerMarca turns into
            ' unchecked.
            PonerMarca(chks(i), If(i <= UBound(partes), partes(i), "0"))
        Next
    End Sub

    ''' <summary>
    ''' A number kept within the control's range, so a value out of range does not throw.
    ''' </summary>
    Private Sub PonerNumero(ByVal nu As NumericUpDown, ByVal valor As String)
        ' Val accepts only "." as the decimal mark, so "2,5" is read as 2.5 rather than 2. Val
        ' stops at the first character it cannot read, and unreadable text gives 0.
        Dim n As Decimal = CDec(Val(Replace(valor, ",", ".")))
        ' Clamping replaces the exception Value would throw. For example, with a maximum of 10,
        ' "25" sets 10, and an empty value sets the minimum.
        If n < nu.Minimum Then n = nu.Minimum
        If n > nu.Maximum Then n = nu.Maximum
        nu.Value = n
    End Sub

    ''' <summary>
    ''' Stores in the fijos row the values this screen shows from it (see Mi_carga in Setup.CargaPantalla).
    ''' The company name and fiscal registration stay as registered: they identify the company
    ''' the program is activated for.
    ''' </summary>
    Private Function GuardarFijosSetup() As Boolean
        ' Updates only the row with hdecov=10 and returns EjecutaParam's result, which
        ' tlsave_Click uses to decide whether to go on. Parameters follow as name and value pairs.
        ' Check boxes are stored as their CheckState number (0, 1 or 2), and numeric boxes are
        ' converted with CInt or CDbl.
        Return EjecutaParam("UPDATE fijos SET hdireccion=@dir, htelefono=@tel, hotros=@otros, hmensaje1=@m1, hmensaje2=@m2, hmensaje3=@m3, hmensaje4=@m4, hmensaje5=@m5," &
                            " hservicio=@serv, hmesas=@mesas, hbarras=@barras, hinv12=@deliv, hpor=@sms, hse3=@lockped, hse6=@col, hse7=@lin, hse8=@maxlin," &
                            " hse9=@colb, hse10=@linb, hinv17=@maxlinb, hinv18=@ancho, hinv22=@pvpotra, hinv4=@mesaser, hinv5=@barraser, hinv13=@delivser," &
                            " hvende=@vende, hvacio1=@mesonero, himprire=@imprime, hvacio2=@parking, hmasdesc=@desc, htipocontribuye=@contrib," &
                            " hiva1=@iva1, hiva2=@iva2, hiva3=@iva3, hiva4=@ut, hfmone1=@mone, hvmone2=@max1, hvmone3=@max2, hndect=@dect, hinv19=@moneb" &
                            " WHERE hdecov=10",
                            "@dir", txtdireccione.Text, "@tel", txttelefonoe.Text, "@otros", txtotrose.Text,
                            "@m1", TxtMensajeEnFacturayNotasturayNotas.Text, "@m2", txtmensaje2.Text, "@m3", txtmensaje3.Text,
                            "@m4", TxtMensajeInAlldocsFiscales.Text, "@m5", TxtMensajeINAlldocs.Text,
                            "@serv", CDbl(nuservicios.Value), "@mesas", CInt(numesas.Value), "@barras", CInt(nubarras.Value), "@deliv", CInt(nudelivery.Value),
                            "@sms", CInt(ChkSmsCheck.CheckState), "@lockped", CInt(chklockventped.CheckState),
                            "@col", CInt(nucoltable.Value), "@lin", CInt(nulinetable.Value), "@maxlin", CInt(numaxlinetable.Value),
                            "@colb", CInt(nucoltableb.Value), "@linb", CInt(nulinetableb.Value), "@maxlinb", CInt(numaxlinetableb.Value),
                            "@ancho", CInt(nuanchoespacio.Value), "@pvpotra", CInt(chkSiPvpOtra.CheckState),
                            "@mesaser", CInt(chkmesasSer.CheckState), "@barraser", CInt(chkBarrasServ.CheckState), "@delivser", CInt(chkDelivServ.CheckState),
                            "@vende", CInt(chkexigevende.CheckState), "@mesonero", CInt(chkoblibames.CheckState), "@imprime", CInt(chkimprimealfinal.CheckState),
                            "@parking", CInt(chkparkingctrl.CheckState), "@desc", CDbl(nudescuento.Value), "@contrib", CInt(Val(lblidcontribuye.Text)),
                            "@iva1", NumeroDe(txtiva1.Text), "@iva2", NumeroDe(txtiva2.Text), "@iva3", NumeroDe(txtiva3.Text), "@ut", NumeroDe(TxtUnidadTributaria.Text),
                            "@mone", cmbmoneda.Text, "@max1", NumeroDe(txtmax1.Text), "@max2", NumeroDe(txtmax2.Text),
                            "@dect", CInt(Nutotales.Value), "@moneb", CInt(chkmonedab.CheckState))
    End Function
    ''' <summary>
    ''' Stores the other options of the fijos row this screen shows (Mi_carga): country, taxpayer
    ''' withholding, prices, inventory, sales, hotel, branch and module options, colours and the
    ''' reports sent by mail, with the date and the user of the change.
    ''' </summary>
    Private Function GuardarOpcionesFijosSetup() As Boolean
        ' The mail reports are digits in the order LLenarMailOPTSend reads them; the rest are kept.
        Dim envios As New System.Text.StringBuilder(Strings.Left(lbldatosenviasend.Text & "0000000000", 10))
        ' The order of this array mirrors LLenarMailOPTSend, with chksend7 in position 5 and
        ' chksend5 in position 7. Positions 8 to 10 are not in the array, so they keep the digits
        ' from lbldatosenviasend. For example, "1100000111" with only chksend1 now checked becomes
        ' "1000000111".
        Dim marcas() As CheckBox = {chksend1, chksend2, chksend3, chksend4, chksend7, chksend6, chksend5}
        For i As Integer = 0 To marcas.Length - 1
            ' The StringBuilder indexer replaces a single character in place. Left of the padded
            ' label has already ensured there are ten positions to write.
            envios(i) = If(marcas(i).Checked, "1"c, "0"c)
        Next
        ' The IF(@x='', column, @x) forms keep the stored colour when its label is empty. Math.Max
        ' turns FindStringExact's -1 for text not in the list into 0. The change date is stored as
        ' dd/MM/yyyy text, together with the user in UsuarioEnMemoriaTemporal.
        Return EjecutaParam("UPDATE fijos SET hback1=@b1, hback2=@pais, hback3=@b3, hback4=@b4, hcountry=@clave, hndecr=@tienda, hivareten=@reten, hmonsim=@envios," &
                            " hinv1=@i1, hinv2=@i2, hinv3=@i3, hinv6=@i6, hinv7=@i7, hinv8=@i8, hinv9=@i9, hinv10=@i10, hinv11=@i11, hinv14=@i14, hinv15=@i15," &
                            " hinv16=@i16, hinv20=@i20, hinv21=@i21, hinv23=@i23, hinv24=@i24, hinv25=@i25, hinv26=@i26, hinv27=@i27, hinv28=@i28, hinv30=@i30," &
                            " hinv31=@i31, hinv32=@i32, hinv33=@i33, hinv34=@i34, hinv35=@i35, hisdone=@hecho, hinter=@n1, hinter2=@n2, hinter3=@n3," &
                            " hse1=@s1, hse2=@s2, hse4=@s4, hse5=@s5, chinec=@inec, chinel=@inel, chinem=@inem, choutel=@outel," &
                            " hcolormain=IF(@cm='',hcolormain,@cm), hcolorspace=IF(@cs='',hcolorspace,@cs), hinv29=IF(@cf='',hinv29,@cf), hmodifica=@hoy, husuer=@quien" &
                            " WHERE hdecov=10",
                            "@b1", CInt(chkCambioVuelto.CheckState), "@pais", CInt(Val(lblidcountry.Text)), "@b3", CInt(chkDoNotLookHabToreserv.CheckState),
                            "@b4", CInt(ChkFctToInn.CheckState), "@clave", TxtApKey.Text, "@tienda", CInt(chktiendavirtual.CheckState),
                            "@reten", NumeroDe(txtmireten.Text), "@envios", envios.ToString,
                            "@i1", CInt(chkpreciossiniva.CheckState), "@i2", CInt(chkAbonoToIn.CheckState), "@i3", CInt(chklicores.CheckState),
                            "@i6", CInt(chkservicios.CheckState), "@i7", CInt(nsobregiro1.Value), "@i8", Math.Max(CmbCreditLimit.FindStringExact(CmbCreditLimit.Text), 0),
                            "@i9", CInt(chkmenos.CheckState), "@i10", CInt(chkpvp2.CheckState), "@i11", CInt(chkprecierre.CheckState),
                            "@i14", DevAfiliatedySucursalesINT(CmbSucursales.Text), "@i15", CInt(chkenddays.CheckState), "@i16", CInt(chkcupones.CheckState),
                            "@i20", CInt(chkkeyfctcredit.CheckState), "@i21", CInt(chkagrup.CheckState), "@i23", CInt(chkaplicarbloqueocompras.CheckState),
                            "@i24", CInt(chkclavecompras.CheckState), "@i25", CInt(chktasacambioprod.CheckState), "@i26", CInt(chkfijarprecioporcaja.CheckState),
                            "@i27", CInt(chkpediracc.CheckState), "@i28", CInt(ChkCaptahuellamesoneros.CheckState), "@i30", CInt(ChKCuentasenDivisas.CheckState),
                            "@i31", CInt(ChKFactOtraMOneda.CheckState), "@i32", CInt(chkimpuesto.CheckState), "@i33", CInt(nuQuickSales.Value),
                            "@i34", DevAfiliatedySucursalesINT(cmbfiliales.Text), "@i35", CInt(ChkCaptahuella.CheckState), "@hecho", CInt(chkExigeRefPaysAll.CheckState),
                            "@n1", CInt(chkenviar.CheckState), "@n2", CInt(chkenviainicio.CheckState), "@n3", CInt(chkenviafinal.CheckState),
                            "@s1", Math.Max(cmbcontrasenaitems.FindStringExact(cmbcontrasenaitems.Text), 0), "@s2", CInt(chkdescuentos.CheckState),
                            "@s4", CInt(chkexigemoverpto.CheckState), "@s5", CInt(chkvpos.CheckState),
                            "@inec", CInt(numec.Value), "@inel", txtelcin.Text, "@inem", CInt(numem.Value), "@outel", txtelcout.Text,
                            "@cm", lblcolorbanners.Text, "@cs", lblcolorall.Text, "@cf", LblcolorfuenteButton.Text,
                            "@hoy", Format(Today, "dd/MM/yyyy"), "@quien", UsuarioEnMemoriaTemporal)
    End Function

End Class
