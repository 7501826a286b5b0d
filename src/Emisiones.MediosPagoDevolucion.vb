' Manages the DbPagos payment grid of the Emisiones form. Rows come either from saved payments of
' an order in the ispagos table (CargarPagos) or from a single balance line built in memory
' (CargarLineadeSaldoaFavor). Selecc stores the clicked row in Slrow3, which Btndeletepay_Click
' then uses to remove the row locally or through Inst_Borrar_Pago, posting a bank reversal when
' needed. After any change, SumaPagos recomputes the paid, missing and change labels from grid
' column 4. EsquemadePagoFacturar and EsquemadePagoDevolAnul fold the grid into the shared arrays
' ElValorMontosDBL and ElValorPagoDetallesSTR, one slot per payment category.
Imports System.Data

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the whole grid with one unsaved row. Its payment id (column 7) is 0, so a later
    ''' delete only drops it from the grid. Column 4 keeps the amount as received, while column 3
    ''' holds it converted with the collection rate when nMonedaStr is not the main currency Mone.
    ''' </summary>
    Private Sub CargarLineadeSaldoaFavor(ntipo As Byte, nMontoPayA As Double, nMonedaStr As String)

        DbPagos.Rows.Clear()

        ' Type 100 is looked up as category 0 before its display name is fetched.
        If ntipo = 100 Then
            ntipo = 0
        End If

        Dim nStyic As Byte = 5
        Dim nTipoPago As String = Esther.DevCategoriaMedioPagoSTR(ntipo)
        Dim ntcambio As Double = DevMonedaValorcambioDeCobroDBL(nMonedaStr)
        Dim nMontoPay As Double = nMontoPayA
        Dim sref As String = ""
        Dim naddpay As Byte = 0

        If Not nMonedaStr = Mone.ToString Then
            nMontoPay = PriceInDifMoneyDownS(nMontoPayA, ntcambio)
        End If

        Dim lafecha As String = Main.lblfecaja.Text
        Dim ElFormatoHora As String = Main.LblHora.Text

        Dim laHoraRegistrada As String = PrepararFormatoTimeFree(ElFormatoHora)
        Dim idPago As Integer = 0
        Dim idDetped As Integer = 0
        Dim fechaenAnw As String = Main.lblfecaja.Text
        Dim debehaber As Boolean = True
        Dim fechapago As String = fechaenAnw
        Dim sidbankrecibe As Integer = 0

        Dim sphone As String = ""

        Dim contar As Integer = 0

        ' Grid columns used later are: 1 name, 2 currency, 3 converted amount, 4 original amount,
        ' 5 reference, 6 icon number, 7 payment id, 9 category name, 13 bank id, 14 debit flag, 17
        ' pay date, 20 detail, 23 non-deletable flag and 24 document type. The debit flag is True
        ' here, but the amounts carry no "-" prefix.
        DbPagos.Rows.Add(Nothing, nTipoPago, nMonedaStr, "" & My_Formati(nMontoPay, decTot, 1), "" & My_Formati(nMontoPayA, decTot, 1), sref,
                         nStyic, idPago, Val(LblPedidoE.Tag), nTipoPago, My_Formati(ntcambio, decTot, 1), lafecha, laHoraRegistrada, sidbankrecibe, debehaber, False, False, fechapago,
                         0, sphone, "", contar, 0, False, 0)

        DbPagos.Rows(DbPagos.RowCount - 1).Height = 60

        ' The icon file name is built from the style number (5 gives ppayp5.png). A missing file
        ' falls back to the default image, and any load error leaves the cell empty.
        Dim lafotoC As String = RutaMain.ToString + EmpFolder + "Servicios\" & "ppayp" & nStyic & ".png"
        Dim nodisponibl As String = RutaLocal.ToString + "Others\" + "xidefault.png"
        Try
            If My.Computer.FileSystem.FileExists(lafotoC) = False Then
                lafotoC = nodisponibl
            End If
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = System.Drawing.Image.FromFile(lafotoC)
        Catch ex As Exception
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
        End Try

        ' Totals must be refreshed because the grid was replaced.
        SumaPagos()

    End Sub


    ''' <summary>
    ''' Keeps an existing positive order number. Text that Val reads as 0, including an empty label,
    ''' gets a fresh number from AumentarNumbers.
    ''' </summary>
    Public Sub PrepararNumeroPedidoHere()
        If Val(LblPedidoE.Text) > 0 Then Exit Sub
        LblPedidoE.Text = AumentarNumbers("p"c)
    End Sub

	''' <summary>
	''' Reloads the grid with the active payments (sstatuspayme=0) of one order and document type.
	''' It does nothing when the order id is 0 or the connection fails, so in those cases the
	''' previous grid rows stay.
	''' </summary>
	Private Sub CargarPagos(ByVal idpedido As Integer, stipoDocumento As Byte)
		If idpedido = 0 Then Exit Sub
		If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
		MyData = New DataTable
		MyCommand.Connection = CoN
		MyCommand.CommandText = "select * from " & "ispagos" & " WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento & " And sstatuspayme=0"
			MyAdapter.SelectCommand = MyCommand
			Try
				MyAdapter.Fill(MyData)
				' Images loaded with Image.FromFile keep their file open until disposed, so each
				' old icon is detached and disposed before the rows are cleared.
				For Each oldRow As System.Windows.Forms.DataGridViewRow In DbPagos.Rows
					If oldRow.IsNewRow Then Continue For
					Dim oldImg As System.Drawing.Image = TryCast(oldRow.Cells(0).Value, System.Drawing.Image)
					oldRow.Cells(0).Value = Nothing
					If oldImg IsNot Nothing Then oldImg.Dispose()
				Next
				DbPagos.Rows.Clear()
				If MyData.Rows.Count > 0 Then
					Dim a As Integer
					For a = 0 To MyData.Rows.Count - 1
						' The stored sidvinccpay value becomes the row's icon number in column 6
						' and picks the ppayp file below.
						Dim stock As Byte = Val(MyData.Rows(a).Item("sidvinccpay").ToString)
						Dim snamepay As String = MyData.Rows(a).Item("sdeta").ToString
						Dim smonestr As String = DevMonedaSTR(CInt(MyData.Rows(a).Item("smoneda").ToString))
						Dim smontoa As Double = CDbl(MyData.Rows(a).Item("smontoa").ToString)
						Dim smontob As Double = CDbl(MyData.Rows(a).Item("smontob").ToString)
						Dim stcambio As Double = CDbl(MyData.Rows(a).Item("stcambio").ToString)
						Dim sref As String = MyData.Rows(a).Item("sref").ToString
						Dim sidchidadd As Byte = Val(MyData.Rows(a).Item("sidrelation").ToString)
						Dim sidcomplent As Integer = Val(MyData.Rows(a).Item("sidcomplent").ToString)

						Dim stipopago As Byte = CByte(MyData.Rows(a).Item("stipopago").ToString)
						Dim sregfecha As String = FechaFormatedCustomFromYMD(MyData.Rows(a).Item("sdatepayme").ToString)
						Dim shora As String = FechaFormatedCustomFromYMD(MyData.Rows(a).Item("stime_reg").ToString)
						Dim sfechapay As String = FechaFormatedCustomFromYMD(MyData.Rows(a).Item("sdatepay").ToString)
						Dim contar As Byte = Val(MyData.Rows(a).Item("scontar").ToString)

						' Debit rows get a "-" prefix on both amount columns. SumaPagos and
						' EsquemadePagoDevolAnul take the absolute value, while
						' EsquemadePagoFacturar skips these rows.
						Dim sdebe As Boolean = CBool(MyData.Rows(a).Item("sdebehaber").ToString)
						Dim stringDebe As String = ""
						If sdebe = True Then
							stringDebe = "-"
						End If


						' The added row has 27 values, two more than the balance line, ending with
						' sidcomplent and sidrelation.
						DbPagos.Rows.Add(Nothing, snamepay, smonestr, stringDebe & "" & My_Formati(smontob, decTot, 1), stringDebe & "" & My_Formati(smontoa, decTot, 1), sref, stock,
										 Val(MyData.Rows(a).Item("sidpayme").ToString), Val(MyData.Rows(a).Item("sidped").ToString), Esther.DevCategoriaMedioPagoSTR(stipopago) _
									   , My_Formati(stcambio, decTot, 1), sregfecha, shora, Val(MyData.Rows(a).Item("sidbank").ToString), sdebe, CBool(MyData.Rows(a).Item("sstatuspayme").ToString),
									   CBool(MyData.Rows(a).Item("sambito").ToString), sfechapay, Val(MyData.Rows(a).Item("sidbankget").ToString), MyData.Rows(a).Item("sphone").ToString, MyData.Rows(a).Item("sdetb").ToString, contar, Val(MyData.Rows(a).Item("sfree").ToString), CBool(MyData.Rows(a).Item("sinborrable").ToString), Val(MyData.Rows(a).Item("stipodoc").ToString), sidcomplent, sidchidadd)


						DbPagos.Rows(DbPagos.RowCount - 1).Height = 60

						Dim lafotoC As String = RutaMain.ToString + EmpFolder + "Servicios\" & "ppayp" & stock & ".png"
						Dim nodisponibl As String = RutaLocal.ToString + "Others\" + "xidefault.png"
						Try
							If My.Computer.FileSystem.FileExists(lafotoC) = False Then
								lafotoC = nodisponibl
							End If
							DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = System.Drawing.Image.FromFile(lafotoC)
						Catch ex As Exception
							DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
						End Try
					Next
				End If
				' The connection is closed on success and on failure. A failure after the grid was
				' cleared leaves it empty with no message.
				CN_Close(CoN)
			Catch ex As Exception
				CN_Close(CoN)
			End Try

	End Sub


    ''' <summary>
    ''' Records the current grid row in Slrow3 for the delete button. It does nothing unless both
    ''' DbPagos and Db2 have rows, so the button stays disabled otherwise.
    ''' </summary>
    Public Sub Selecc()
        If Me.DbPagos.Rows.Count = 0 Then Exit Sub
        If Me.Db2.Rows.Count = 0 Then Exit Sub
        Slrow3 = DbPagos.CurrentRow.Index
        Btndeletepay.Enabled = True
    End Sub

    Private Sub DbPagos_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DbPagos.KeyUp
        Selecc()
    End Sub

    Private Sub DbPagos_Click(sender As System.Object, e As System.EventArgs) Handles DbPagos.Click
        Selecc()
    End Sub

    ''' <summary>
    ''' Disabling the button first means each deletion needs a new click or key press on the grid to
    ''' re-enable it through Selecc.
    ''' </summary>
    Private Sub Btndeletepay_Click(sender As System.Object, e As System.EventArgs) Handles Btndeletepay.Click

        Btndeletepay.Enabled = False
        If Me.DbPagos.Rows.Count = 0 Then Exit Sub

		' Column 23 holds the sinborrable flag, which blocks deletion of certified payments.
		Dim ExisteCerti As Boolean = CBool(DbPagos.Item(23, Slrow3).Value)

		If ExisteCerti = True Then
			MsgBox("¡No se puede eliminar un pago Certificado!", 48, "Error al eliminar medio de pago certificado")
			Exit Sub
		End If

		' Style 36 shows a Yes/No question, and a result of 7 means the user chose No.
		Dim Answer As Byte = MsgBox("¿Desea eliminar el Pago " & DbPagos.Item(1, Slrow3).Value & "?", 36, "Eliminar pago seleccionado")
		If Answer = 7 Then Exit Sub

		Dim borrado As Boolean = False
		' A payment id of 0 marks a row that was never stored, so it is only removed from the
		' grid.
		If Val(DbPagos(7, Slrow3).Value) = 0 Then
			'Eliminar seleccionado del listado
			DbPagos.Rows.RemoveAt(Slrow3) : borrado = True
		Else
			' Stored payments are deleted by id together with the document type from column 24.
			' The result decides whether the failure message is shown.
			borrado = Inst_Borrar_Pago(Val(DbPagos.Item(7, Slrow3).Value), Val(DbPagos.Item(24, Slrow3).Value))
			' When the payment was linked to a bank account (column 13), a reversal line is
			' posted. Its direction is the opposite of the row's debit flag: a debit row posts
			' with nexo False, and a credit row posts with nexo True.
			If borrado = True AndAlso Val(DbPagos.Item(13, Slrow3).Value) > 0 Then
				Dim nexo As Boolean = True
				If CBool(DbPagos.Item(14, Slrow3).Value) = True Then nexo = False
				Set_Bancos_FeedLine(Val(DbPagos.Item(13, Slrow3).Value), nexo, CDbl(DbPagos.Item(3, Slrow3).Value), DbPagos.Item(17, Slrow3).Value, DbPagos.Item(4, Slrow3).Value, "Anulación " & DbPagos.Item(20, Slrow3).Value, True, Val(DbPagos(7, Slrow3).Value), "")
			End If
		End If

		If borrado = False Then
			MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", 48, "Error al eliminar el medio de pago")
		End If
		' The grid is always reloaded from the database afterwards. This also discards other
		' unsaved rows, such as a balance line added by CargarLineadeSaldoaFavor.
		CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text))
		SumaPagos()


    End Sub

    ''' <summary>
    ''' Resets both arrays, then adds each positive row amount from column 4 to the slot for its
    ''' category. The category byte comes from the name in column 9. Main-currency cash adds to slot
    ''' 0 without a detail text, and other currencies go to slots 4 or 10. Indexes reach 11, so both
    ''' arrays need at least 12 elements.
    ''' </summary>
    Friend Sub EsquemadePagoFacturar()

        Dim e, i As Integer
        For e = 0 To ElValorMontosDBL.Length - 1
            ElValorMontosDBL(e) = 0 : ElValorPagoDetallesSTR(e) = ""
        Next
        For i = 0 To DbPagos.RowCount - 1
            Dim stocktipo As Byte = Esther.DevCategoriaMedioPagoBYTE(DbPagos(9, i).Value) 'stipo de pago
            Dim stockmonto As Double = 0
            Dim typePay As String = DbPagos.Item(1, i).Value
            Dim monedaPago As String = DbPagos.Item(5, i).Value
            Dim detalle As String = DbPagos.Item(20, i).Value
            Dim scomplento As String = DbPagos.Item(2, i).Value
            ' A non-numeric amount counts as 0 and adds nothing.
            If IsNumeric(DbPagos.Item(4, i).Value) Then
                stockmonto = CDbl(DbPagos.Item(4, i).Value)
            End If
            ' The payment name is removed from the detail text, and a leading space is added so
            ' the text can be appended.
            If Not detalle = "" Then detalle = " " & detalle.Replace(typePay, "")

            Dim montoEsPositivo As Boolean = True
            If stockmonto < 0 Then montoEsPositivo = False

            ' Amounts accumulate but detail texts are overwritten, so the last row in a slot
            ' supplies its text. For example, cheques of 100 and 50 give slot 2 the value 150 and
            ' the text of the second cheque.
            If montoEsPositivo = True Then
                Select Case stocktipo
                    Case 1 'Efectivo en Divisa Pais Nominal
                        If scomplento = Mone.ToString Then
                            ElValorMontosDBL(0) += stockmonto
                        Else
                            ElValorMontosDBL(4) += stockmonto
                            ElValorPagoDetallesSTR(4) = typePay & " " & monedaPago & detalle
                        End If
                    Case 2 'Facilidades
                        ElValorMontosDBL(1) += stockmonto
                        ElValorPagoDetallesSTR(1) = typePay & " " & monedaPago & detalle
                    Case 3 'Cheque
                        ElValorMontosDBL(2) += stockmonto
                        ElValorPagoDetallesSTR(2) = typePay & " " & monedaPago & detalle
                    Case 4 'Tarjeta de Crédito
                        If scomplento = Mone.ToString Then
                            ElValorMontosDBL(3) += stockmonto
                            ElValorPagoDetallesSTR(3) = typePay & " " & monedaPago & detalle
                        Else
                            ElValorMontosDBL(10) += stockmonto
                            ElValorPagoDetallesSTR(10) = typePay & " " & monedaPago & detalle
                        End If
                    Case 5 'PayPal
                        ElValorMontosDBL(6) += stockmonto
                        ElValorPagoDetallesSTR(6) = typePay & " " & monedaPago & detalle
                    Case 6 'Transferencia
                        ElValorMontosDBL(11) += stockmonto
                        ElValorPagoDetallesSTR(11) = typePay & " " & monedaPago & detalle
                    Case 7 'Depósito
                        ElValorMontosDBL(7) += stockmonto
                        ElValorPagoDetallesSTR(7) = typePay & " " & monedaPago & detalle
                    Case 8 'Depósita
                        ElValorMontosDBL(9) += stockmonto
                        ElValorPagoDetallesSTR(9) = typePay & " " & monedaPago & detalle
                    Case 9 'Efectivo nominal otra moneda pos - vuelto
                        If scomplento = Mone.ToString Then
                            ElValorMontosDBL(5) += stockmonto
                            ElValorPagoDetallesSTR(5) = typePay & " " & monedaPago & detalle
                        Else
                            ElValorMontosDBL(10) += stockmonto
                            ElValorPagoDetallesSTR(10) = typePay & " " & monedaPago & detalle
                        End If
                    Case Else 'Efectivo
                        If scomplento = Mone.ToString Then
                            ElValorMontosDBL(0) += stockmonto
                        Else
                            ElValorMontosDBL(4) += stockmonto
                            ElValorPagoDetallesSTR(4) = typePay & " " & monedaPago & detalle
                        End If
                End Select
            End If

        Next
    End Sub

    ''' <summary>
    ''' Uses the same slot mapping as EsquemadePagoFacturar but keeps debit rows by taking the
    ''' absolute amount. For example, a row showing -80 adds 80 to its slot.
    ''' </summary>
    Friend Sub EsquemadePagoDevolAnul()

		Dim e, i As Integer
		For e = 0 To ElValorMontosDBL.Length - 1
			ElValorMontosDBL(e) = 0 : ElValorPagoDetallesSTR(e) = ""
		Next
		For i = 0 To DbPagos.RowCount - 1
			Dim stocktipo As Byte = Esther.DevCategoriaMedioPagoBYTE(DbPagos(9, i).Value) 'stipo de pago
			Dim stockmonto As Double = 0
			Dim typePay As String = DbPagos.Item(1, i).Value
			Dim monedaPago As String = DbPagos.Item(5, i).Value
			Dim detalle As String = DbPagos.Item(20, i).Value
			Dim scomplento As String = DbPagos.Item(2, i).Value
			If IsNumeric(DbPagos.Item(4, i).Value) Then
				stockmonto = CDbl(DbPagos.Item(4, i).Value)
			End If
            If Not detalle = "" Then detalle = " " & detalle.Replace(typePay, "")
            If stockmonto < 0 Then stockmonto = Math.Abs(stockmonto)
			Select Case stocktipo
				Case 1 'Efectivo en Divisa Pais Nominal
					If scomplento = Mone.ToString Then
						ElValorMontosDBL(0) += stockmonto
					Else
						ElValorMontosDBL(4) += stockmonto
						ElValorPagoDetallesSTR(4) = typePay & " " & monedaPago & detalle
					End If
				Case 2 'Facilidades
					ElValorMontosDBL(1) += stockmonto
					ElValorPagoDetallesSTR(1) = typePay & " " & monedaPago & detalle
				Case 3 'Cheque
					ElValorMontosDBL(2) += stockmonto
					ElValorPagoDetallesSTR(2) = typePay & " " & monedaPago & detalle
				Case 4 'Tarjeta de Crédito
					If scomplento = Mone.ToString Then
						ElValorMontosDBL(3) += stockmonto
						ElValorPagoDetallesSTR(3) = typePay & " " & monedaPago & detalle
					Else
						ElValorMontosDBL(10) += stockmonto
						ElValorPagoDetallesSTR(10) = typePay & " " & monedaPago & detalle
					End If

				Case 5 'PayPal
					ElValorMontosDBL(6) += stockmonto
					ElValorPagoDetallesSTR(6) = typePay & " " & monedaPago & detalle
				Case 6 'Transferencia
					ElValorMontosDBL(11) += stockmonto
					ElValorPagoDetallesSTR(11) = typePay & " " & monedaPago & detalle
				Case 7 'Depósito
					ElValorMontosDBL(7) += stockmonto
					ElValorPagoDetallesSTR(7) = typePay & " " & monedaPago & detalle
				Case 8 'Depósita
					ElValorMontosDBL(9) += stockmonto
					ElValorPagoDetallesSTR(9) = typePay & " " & monedaPago & detalle
				Case 9 'Efectivo nominal otra moneda pos - vuelto

					If scomplento = Mone.ToString Then
						ElValorMontosDBL(5) += stockmonto
						ElValorPagoDetallesSTR(5) = typePay & " " & monedaPago & detalle
					Else
						ElValorMontosDBL(10) += stockmonto
						ElValorPagoDetallesSTR(10) = typePay & " " & monedaPago & detalle
					End If
				Case Else 'Efectivo
					If scomplento = Mone.ToString Then
						ElValorMontosDBL(0) += stockmonto
					Else
						ElValorMontosDBL(4) += stockmonto
						ElValorPagoDetallesSTR(4) = typePay & " " & monedaPago & detalle
					End If
			End Select
		Next
	End Sub


    ''' <summary>
    ''' Sums the absolute column 4 amounts and compares them with LblTotalNota, which must hold a
    ''' number or CDbl fails. SumaPagoSolo collects only rows whose currency differs from Mone.
    ''' LblPgoNC ends with the category name of the last row.
    ''' </summary>
    Friend Sub SumaPagos()
        LblPgoNC.Text = ""
        Dim j As Integer
        Dim SumaTotalPago As Double
        Dim SumaPagoSolo As Double = 0
        For j = 0 To Me.DbPagos.RowCount - 1
            Dim laCosa As Double = 0
            If IsNumeric(DbPagos.Item(4, j).Value) Then laCosa = CDbl(DbPagos.Item(4, j).Value)
            If laCosa < 0 Then laCosa = Math.Abs(laCosa)
            If DbPagos.Item(2, j).Value <> Mone.ToString Then
                SumaPagoSolo += laCosa
            End If
            SumaTotalPago += laCosa
            LblPgoNC.Text = DbPagos.Item(9, j).Value
        Next
        Dim Pasototal As Double = CDbl(Me.LblTotalNota.Text) : Dim Pasototal2 As Double = SumaTotalPago
        Dim Montodiferencia As Double = 0
        Dim Montodevolver As Double = 0
        LblPagadoDev.Text = My_Formati(Pasototal2, decTot, 1)

        ' With several rows the category 11 text is shown. With one row, the category 10 text
        ' appears only when the foreign-currency sum covers the total; otherwise lblpgo keeps its
        ' previous text.
        If Me.DbPagos.RowCount > 1 Then
            lblpgo.Text = Esther.DevCategoriaMedioPagoSTR(11)
        Else
            If SumaPagoSolo >= Pasototal Then lblpgo.Text = Esther.DevCategoriaMedioPagoSTR(10) 'Pago completo
        End If

        ' For example, with a total of 100: paying 120 shows 20 in blue as change, paying 90 shows
        ' 10 in maroon as missing, and paying exactly 100 shows 0 in black.
        If Pasototal2 > Pasototal Then 'Hay Vuelto
            Montodevolver = Pasototal2 - Pasototal
            LblFalta.Text = My_Formati(Montodevolver, decTot, 1)
            Label4.Text = "Vuelto o Cambio" : Label4.ForeColor = Color.Blue
            LblFaltaE.ForeColor = Color.Blue
            LblFaltaEDIV.ForeColor = Color.Blue
        ElseIf Pasototal2 < Pasototal Then
            Montodiferencia = Pasototal - Pasototal2
            LblFalta.Text = My_Formati(Montodiferencia, decTot, 1)
            Label4.Text = "Falta" : Label4.ForeColor = Color.Maroon
            LblFaltaE.ForeColor = Color.Maroon
            LblFaltaEDIV.ForeColor = Color.Maroon
        Else
            LblFalta.Text = My_Formati(0, decTot, 1)
            Label4.Text = "Pago Exacto" : Label4.ForeColor = Color.Black
            LblFaltaE.ForeColor = Color.Black
            LblFaltaEDIV.ForeColor = Color.Black
        End If
        LblPagadoE.Text = "" & Mone.ToString & " " & LblPagadoDev.Text : LblPagadoEDIV.Text = ""
        LblFaltaE.Text = "" & Mone.ToString & " " & LblFalta.Text : LblFaltaEDIV.Text = ""

        ' The destination combo is locked while both grids have rows, and unlocked when either
        ' grid is empty.
        If DbPagos.RowCount > 0 And Db2.RowCount > 0 Then
            CmbPayDestino.Enabled = False
        Else
            CmbPayDestino.Enabled = True
        End If

        ' When prices are also shown in a second currency, the paid and missing amounts are
        ' converted with the Monex1 collection rate. This reparses the label texts just formatted
        ' above.
        If PvpEnOtraMOneda = True Then
            LblPagadoEDIV.Text = "" & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(LblPagadoDev.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1)
            LblFaltaEDIV.Text = "" & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(LblFalta.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1)
        End If

    End Sub



End Class
