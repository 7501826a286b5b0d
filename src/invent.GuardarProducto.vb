Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the product being edited: a new one (Esnuevo 1) is inserted with its opening stock,
    ''' an existing one is updated without touching its stock and movement counters. The fields are
    ''' the ones Mi_carga shows, written back to the same columns of productos.
    ''' </summary>
    Private Sub GuardarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuardarToolStripMenuItem.Click
        ' Saving runs only while cmdsalvar is enabled; otherwise the menu item returns at once and
        ' shows no message.
        If cmdsalvar.Enabled = False Then Exit Sub
        ' A True result from nlimitado ends the save before any field is checked, with no message
        ' from this method.
        If nlimitado() Then Exit Sub
        If txtcode.Text = "" Then
            MsgBox("¡Falta el codigo del Producto a crear!", vbExclamation, "Error en campo")
            Exit Sub
        End If
        If txtdescribe.Text = "" Then
            MsgBox("¡Falta la Descripción del Producto!", vbExclamation, "Error en campo")
            ' The description box is on the first tab, so that tab is selected before focusing it;
            ' the other checks only set focus.
            TabControl1.SelectTab(0)
            txtdescribe.Focus()
            Exit Sub
        End If
        If cmbtipoA.Text = "" Then
            MsgBox("¡Debe especificar el Tipo de Producto!", vbExclamation, "Error en campo")
            cmbtipoA.Focus()
            Exit Sub
        End If
        If cmbuni.Text = "" Then
            MsgBox("¡Debe especificar la Unidad de Medida!", vbExclamation, "Error en campo")
            cmbuni.Focus()
            Exit Sub
        End If
        If cmbiva.Text = "" Then
            MsgBox("¡Debe especificar el Impuesto de este Producto!", vbExclamation, "Error en campo")
            cmbiva.Focus()
            Exit Sub
        End If
        ' Only the first sale price is required to be numeric; prices 2 to 5 and every other
        ' amount go through NumeroDe without a check.
        If IsNumeric(txtprecio1.Text) = False Then
            MsgBox("¡Debe especificar Precio de venta válido!", vbExclamation, "Error en campo")
            txtprecio1.Focus()
            Exit Sub
        End If
        ' The description is upper-cased, passed through LimpiarCaracterStrangeSTR and written
        ' back to the box, so the stored text and the text on screen match.
        txtdescribe.Text = LimpiarCaracterStrangeSTR(txtdescribe.Text.ToUpper)
        ' An empty print station is filled with DevComandaSTR(0), and DevComandaInt turns that
        ' text back into the number sent as @pcmd.
        If cmbimpresion.Text = "" Then cmbimpresion.Text = DevComandaSTR(0)

        ' The trimmed code is the key for the insert, for the update's WHERE, for the reload and
        ' for the compound check.
        Dim codigo As String = Trim(txtcode.Text)
        ' costo comes from the label lblCostoOtrMoney, not from a box, and the same value feeds
        ' pcosto and, for a new product, the opening inventory value.
        Dim costo As Double = NumeroDe(lblCostoOtrMoney.Text)
        ' datos is a flat list of name, value pairs, for example "@pcode", codigo, handed to
        ' EjecutaParam as one array. CheckState values become 0, 1 or 2, and especie is cut to 20
        ' characters.
        Dim datos As New List(Of Object) From {
            "@pcode", codigo, "@pdescribe", txtdescribe.Text, "@pdepaid", CInt(Val(txtiddep.Text)),
            "@pdepartamento", txtdepartamento.Text, "@plinid", Txtidsublinea.Text, "@psublinea", TxtsubDepartamento.Text,
            "@pdisc", DevClasificaDishINT(cmbClasificaDish.Text), "@pproid", CInt(Val(txtidprovee.Text)), "@pproveedor", txtprovee.Text,
            "@pextras", txtextras.Text, "@pden", DevTipoProdINT(cmbtipoA.Text).ToString, "@pcosto", costo,
            "@pcostoreal", NumeroDe(txtcostfact.Text), "@pgastos", NumeroDe(txtprcosto1.Text), "@pdesc1", NumeroDe(txtprcosto2.Text),
            "@pmoneydif", DevMonedaID(cmbmonedappal.Text),
            "@pventa1", NumeroDe(txtprecio1.Text), "@pventa2", NumeroDe(txtprecio2.Text), "@pventa3", NumeroDe(txtprecio3.Text),
            "@pventa4", NumeroDe(txtprecio4.Text), "@pventa5", NumeroDe(txtprecio5.Text),
            "@pporc1", NumeroDe(txtpr1.Text), "@pporc2", NumeroDe(txtpr2.Text), "@pporc3", NumeroDe(txtpr3.Text),
            "@pporc4", NumeroDe(txtpr4.Text), "@pporc5", NumeroDe(txtpr5.Text),
            "@pmaxp2", NumeroDe(txt2mas.Text), "@pmaxp3", NumeroDe(txt3mas.Text), "@pmedida", cmbuni.Text,
            "@piva", DevTaxNameINT(cmbiva.Text), "@pcmd", DevComandaInt(cmbimpresion.Text), "@pagotado", NumeroDe(txtagotado.Text),
            "@pobservacion", UCase(txtalerta.Text), "@prestinge", CInt(chkrestringe.CheckState), "@plock", CInt(chklock.CheckState),
            "@prestinmax", NumeroDe(txtpzmax.Text), "@pdescuenta", NumeroDe(txtmaxdesc.Text),
            "@pncombo", txtacc.Text, "@pncombo1", txtacc1.Text, "@pncombo2", txtacc2.Text,
            "@pcont1", NumeroDe(txtcod.Text), "@pcont2", NumeroDe(txtcod1.Text), "@pcont3", NumeroDe(txtcod2.Text),
            "@plitros", NumeroDe(txtlitros.Text), "@pgrados", NumeroDe(txtgrado.Text), "@pespecie", Strings.Left(txtespecie.Text, 20),
            "@pubicaplace", txtubicaplace.Text, "@pwneg", CInt(ChkVendeNegativo.CheckState)}
        ' The product's own exchange rate is kept only when per-product rates are in use.
        Dim tasa As String = ""
        ' When per-product rates are off, ptasac is absent from both statements: an update keeps
        ' the stored rate and an insert does not set it.
        If SiTasaCambioxprod Then
            tasa = ",ptasac=@ptasac"
            datos.AddRange({"@ptasac", NumeroDe(lblbcambio.Text)})
        End If

        ' campos lists the columns shared by insert and update. pcode and pcosto are left out
        ' because each statement writes them itself, in its own place.
        Dim campos As String = "pdescribe=@pdescribe,pdepaid=@pdepaid,pdepartamento=@pdepartamento,plinid=@plinid,psublinea=@psublinea," &
            "pdisc=@pdisc,pproid=@pproid,pproveedor=@pproveedor,pextras=@pextras,pden=@pden," &
            "pcostoreal=@pcostoreal,pgastos=@pgastos,pdesc1=@pdesc1,pmoneydif=@pmoneydif," &
            "pventa1=@pventa1,pventa2=@pventa2,pventa3=@pventa3,pventa4=@pventa4,pventa5=@pventa5," &
            "pporc1=@pporc1,pporc2=@pporc2,pporc3=@pporc3,pporc4=@pporc4,pporc5=@pporc5,pmaxp2=@pmaxp2,pmaxp3=@pmaxp3," &
            "pmedida=@pmedida,piva=@piva,pcmd=@pcmd,pagotado=@pagotado,pobservacion=@pobservacion,prestinge=@prestinge," &
            "plock=@plock,prestinmax=@prestinmax,pdescuenta=@pdescuenta,pncombo=@pncombo,pncombo1=@pncombo1,pncombo2=@pncombo2," &
            "pcont1=@pcont1,pcont2=@pcont2,pcont3=@pcont3,plitros=@plitros,pgrados=@pgrados,pespecie=@pespecie," &
            "pubicaplace=@pubicaplace,pwneg=@pwneg" & tasa

        Dim listo As Boolean
        If Esnuevo = 1 Then
            ' A new product starts with the stock typed in its boxes as its opening inventory, at
            ' the cost just worked out.
            Dim existe As Double = NumeroDe(txtexistencia.Text)
            ' pcostoinventi is stock times cost, for example 10 units at 2.5 gives 25. The ten
            ' deposit boxes are stored as typed, apart from pexiste.
            datos.AddRange({"@pexiste", existe, "@pdep1", NumeroDe(txtdeposito1.Text), "@pdep2", NumeroDe(txtdeposito2.Text),
                            "@pdep3", NumeroDe(txtdeposito3.Text), "@pdep4", NumeroDe(txtdeposito4.Text), "@pdep5", NumeroDe(txtdeposito5.Text),
                            "@pdep6", NumeroDe(txtdeposito6.Text), "@pdep7", NumeroDe(txtdeposito7.Text), "@pdep8", NumeroDe(txtdeposito8.Text),
                            "@pdep9", NumeroDe(txtdeposito9.Text), "@pdep10", NumeroDe(txtdeposito10.Text),
                            "@pcostoinventi", existe * costo})
            ' The one @pcosto value fills pcosto, pchistoric, pcostoxuniini and pcostosalen, so a
            ' new product starts with all its cost columns equal, and pexiste also fills
            ' pinventarioinicial.
            listo = EjecutaParam("insert into productos set pcode=@pcode," & campos & ",pcosto=@pcosto,pchistoric=@pcosto," &
                                 "pcostoxuniini=@pcosto,pcostosalen=@pcosto,pexiste=@pexiste,pinventarioinicial=@pexiste,pcostoinventi=@pcostoinventi," &
                                 "pdeposito1=@pdep1,pdeposito2=@pdep2,pdeposito3=@pdep3,pdeposito4=@pdep4,pdeposito5=@pdep5," &
                                 "pdeposito6=@pdep6,pdeposito7=@pdep7,pdeposito8=@pdep8,pdeposito9=@pdep9,pdeposito10=@pdep10;", datos.ToArray)
        Else
            ' The cost it had becomes the historic cost only when the cost changes; pchistoric is
            ' set before pcosto, so it still reads the stored cost.
            listo = EjecutaParam("update productos set pchistoric=if(pcosto<>@pcosto,pcosto,pchistoric),pcosto=@pcosto," & campos &
                                 " where pcode=@pcode;", datos.ToArray)
        End If
        ' On failure the form keeps the typed values and its current mode, so the user can correct
        ' them and save again.
        If Not listo Then
            MsgBox("¡Imposible guardar este Producto! " & vbNewLine & "Verificar datos", vbExclamation, "Error general - verificar datos")
            Exit Sub
        End If

        If Esnuevo = 1 Then
            MsgBox("Nuevo Producto (" & codigo & ") Creado Satisfactoriamente", vbInformation, "Producto Nuevo")
        Else
            MsgBox("Producto (" & codigo & ") Modificado Satisfactoriamente", vbInformation, "Producto Guardado")
        End If
        ' The new-or-existing flag is captured before FindProduct resets Esnuevo, because the
        ' compound check below needs it.
        Dim eraNuevo As Boolean = (Esnuevo = 1)
        Inv_bloqCotroles(True)
        toton = False
        ' Reloading from the database sets Esnuevo back to 0, so the next save updates the row.
        FindProduct(codigo)
        MakeImagenFile()
        Button1.Enabled = True
        ' The search box is cleared and enabled here, so the focus given at the end lands on an
        ' empty box.
        txtsearch.Enabled = True
        txtsearch.Clear()
        ' RevisarinComb is asked, with the filter "<> 4", only for products that already existed.
        ' A True result only warns, because the row has already been saved.
        If Not eraNuevo And RevisarinComb(codigo, "<> 4") Then
            MsgBox("Este Producto Aparece en varios Compuestos debe Abrirlos y Editarlos", vbInformation, "Control de Compuestos")
        End If
        txtsearch.Focus()
    End Sub

End Class
