Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the stored receptions (ordencyr, otipo 1) with the filter chosen in the list's menu
    ''' and the text of its search box.
    ''' </summary>
    Sub Nbuscar()
        ListadodeRecepciones(txtbuscar.Text, lblque.Text, 1)
    End Sub

    ''' <summary>
    ''' A reception against purchase order nro (picked in ListOc): the order's supplier, currency
    ''' and document type become the reception's, and its items are listed with nothing received
    ''' yet, to be checked one by one.
    ''' </summary>
    Friend Sub PrepararOrdenNro(ByVal nro As Integer)
        Dim r As DataRow = OrdenCompraLeer(0, nro)
        If r Is Nothing Then
            MsgBox("¡No existe la Orden de Compra #" & nro & "!", MsgBoxStyle.Exclamation, "Orden de Compra")
            lblordencompra.Text = 0
            Exit Sub
        End If
        lblordencompra.Text = nro
        lbltiporecep.Text = "Rcepeción con OC #"
        txtidprov.Text = Val(r("oidprov").ToString)
        txtrifprov.Text = r("orifprov").ToString
        txtprov.Text = r("onombreprov").ToString
        cmbtipodoc.Text = TipoDocCompraGastosSTR(CInt(Val(r("oidea").ToString)))
        LblMonedaOrden.Text = DevMonedaSTR(CInt(Val(r("omoneda").ToString)))
        txtobservadoc.Text = "Orden de Compra # " & nro
        PrepararColumnas()
        Dim cabecera() As String = Nothing
        Dim lineas As List(Of String()) = LeerDocCompra(0, nro, cabecera)
        If lineas IsNot Nothing Then
            For Each v As String() In lineas
                db1.Rows.Add(My_Formati(NumeroDe(v(0)), DevFormatoUnidadINT(v(7)), 1), v(1), v(2), v(3), v(4), My_Formati(NumeroDe(v(5)), decTot, 1),
                             My_Formati(NumeroDe(v(6)), decTot, 1), v(7), v(8), NumeroDe(v(9)), NumeroDe(v(10)), v(11), 0, v(13), 0, Cmborigena.Text)
            Next
        End If
        LockFunciones(False)
        txtrifprov.ReadOnly = True
        txtprov.ReadOnly = True
        Button10.Enabled = False
        SumaRecepción()
        txtsearch.Focus()
    End Sub

End Class
