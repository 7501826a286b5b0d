' Looks up a service by code in the servicios table, fills the sale form with its description, tax
' label, cost and up to two currency-converted prices, then validates a typed quantity and adds
' the line to the sale. BuscaporinServicios loads the record and sets lblfindDen to 4, which
' EmularQuanty later reads to add the line without any stock commitment. The txtcant key filter
' limits what can be typed and calls ProMaked on Enter. EmularQuanty scales the typed quantity by
' CantPseudo, checks price, cost margin, lock and product kind, and restores the typed text when a
' check fails. ContornearHere collects up to three ct selections, validates each with AplicarCont
' and records them through IncluirContornoItem.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System
Imports DPFP
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a row with this exact code is found and shown. It returns False on
    ''' the delivery block, on a failed connection, when no row matches, and on any exception.
    ''' </summary>
    Friend Function BuscaporinServicios(ByVal bfind As String) As Boolean

        ' While a delivery awaits confirmation, no lookup is allowed, and the database is never
        ' touched.
        If Isdelivery Then
            MsgBox("¡Existe un Bloqueo hasta que se confirme la entrega del despacho!", vbExclamation, "Esperando Confirmación de Entrega")
            BuscaporinServicios = False
            Exit Function
        End If

        ' A result of 0 from ConectaLe means no connection, so the query is never run.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = 0 Then
            BuscaporinServicios = False
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, sventa1, sporc1, sventa2, sporc2,smedida, siva, scmd,ssalidasx, stotalsalidas, sfechav, smoneydif FROM servicios where scode = @scode "
        ' MyCommand is shared, so its parameters are cleared before @scode is bound. Otherwise
        ' parameters left by an earlier query would stay on the command.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@scode", bfind)


        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Holds the result until the connection is closed, so both branches share one exit
            ' path.
            Dim Englishere As Boolean = False

            If MyData.Rows.Count > 0 Then
                Limpiarctrls()
                Label16.Text = "Existencia"
                Label13.Text = "Tipo"
                Label15.Text = IVApais.ToString
                LblCode.Text = MyData.Rows(0).Item("scode").ToString
                lblfind.Text = MyData.Rows(0).Item("sdescribe").ToString
                lbldepartamento.Text = MyData.Rows(0).Item("sdepartamento").ToString
                ' Only a taxpayer who is not flagged SinImp gets the row's siva rate. Every other
                ' case shows tax name 0.
                If IsContribuyente Then
                    If SinImp Then
                        LblIvaTipo.Text = DevTaxNameSTR(0)
                    Else
                        LblIvaTipo.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString))
                    End If
                Else
                    LblIvaTipo.Text = DevTaxNameSTR(0)
                End If

                lbltipounidad.Text = MyData.Rows(0).Item("smedida").ToString
                lblfindCmd.Text = Val(MyData.Rows(0).Item("scmd").ToString)
                ' The value 4 marks the item as a service, and EmularQuanty adds it directly
                ' without committing stock.
                lblfindDen.Text = 4 'denomina de servicio
                ' Services have no stock, so the stock shows "~" and the two numeric stock labels
                ' are zeroed.
                lblfindexiste.Text = "~"
                lblfind8.Text = 0
                lblfind9.Text = 0
                ' smoneydif is the currency index the stored prices are in. Cambiate is that
                ' currency's internal rate.
                lblotracambia.Text = Val(MyData.Rows(0).Item("smoneydif").ToString)

                Dim Esseati As Double = 0
                ' A cost that is not numeric stays 0, so the margin check later passes for any
                ' positive price.
                If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then
                    Esseati = MyData.Rows(0).Item("scosto").ToString
                End If
                Dim Cambiate As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblotracambia.Text)))
                lblfindcosto.Text = PriceInDifMoneyUPS(Esseati, Cambiate)

                ' Services only carry two prices, so all five shared price fields are zeroed
                ' before prices 1 and 2 are set.
                IPrecio1 = 0
                IPrecio2 = 0
                IPrecio3 = 0
                IPrecio4 = 0
                IPrecio5 = 0

                If IsNumeric(MyData.Rows(0).Item("sventa1").ToString) Then
                    IPrecio1 = MyData.Rows(0).Item("sventa1").ToString
                End If

                If IsNumeric(MyData.Rows(0).Item("sventa2").ToString) Then
                    IPrecio2 = MyData.Rows(0).Item("sventa2").ToString
                End If

                ' Prices are converted with the same rate as the cost, so EmularQuanty can compare
                ' the price against lblfindcosto in one currency.
                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, Cambiate)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, Cambiate)

                ' When a billing currency is selected, the prices are converted down with its
                ' collection rate. EmularQuanty reverses this with PriceInDifMoneyUPS before the
                ' margin check.
                If MonedaAlgoritmo > 0 Then
                    Dim CambiatePlus As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, CambiatePlus)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, CambiatePlus)
                End If

                ' Only positive prices are offered in the list.
                TxtPrecio.Items.Clear()
                If IPrecio1 > 0 Then
                    TxtPrecio.Items.Add(My_Formati(IPrecio1, decTot, 1))
                End If
                If IPrecio2 > 0 Then
                    TxtPrecio.Items.Add(My_Formati(IPrecio2, decTot, 1))
                End If

                ' Price 1 is the default even when it is 0. PredBs2 switches to price 2, which is
                ' unformatted here.
                TxtPrecio.Text = My_Formati(IPrecio1, decTot, 1)
                If PredBs2 = True And IPrecio2 > 0 Then TxtPrecio.Text = IPrecio2


                ' A menu tag of 2 overrides the choice with the formatted price 2, but only when
                ' that price is positive.
                If Val(TodosLosPreciosToolStripMenuItem.Tag) = 2 Then
                    If IPrecio2 > 0 Then
                        TxtPrecio.Text = My_Formati(IPrecio2, decTot, 1)
                    End If
                End If

                ' The ct slots are reset to tag "0", so ContornearHere does nothing for this item
                ' unless a slot is set again.
                ct1.Text = ""
                ct1.Tag = "0"
                ct2.Text = ""
                ct2.Tag = "0"
                ct3.Text = ""
                ct3.Tag = "0"

                lbllitros.Text = 0
                lblgrados.Text = 0
                lblespecie.Text = ""

                ' The display shows the description in upper case, followed by the currency and
                ' the chosen price.
                DisplayLCD(lblfind.Text.ToUpper, Mone.ToString & " " & TxtPrecio.Text)

                pict3.BackgroundImage = My.Resources.add
                ' The tag records the search text that produced this match.
                txtsearch.Tag = txtsearch.Text
                Englishere = True

                ' This runs after TxtPrecio is set, because MensajitoEmergente reads the price
                ' from it.
                MensajitoEmergente()

            Else
                ' When nothing is found, the search and quantity are cleared and Timer2 is
                ' enabled.
                Limpiarctrls()
                txtsearch.Text = ""
                txtcant.Text = ""
                Timer2.Enabled = True
                Englishere = False
            End If

            ' The connection is closed on both branches and in the Catch, so it is closed on every
            ' path past ConectaLe.
            CN_Close(CoN)
            BuscaporinServicios = Englishere

        Catch ex As Exception
            CN_Close(CoN)
            BuscaporinServicios = False
        End Try

    End Function

    ''' <summary>
    ''' Shows the current price in both Monex1 and Monex2, converted down with each one's collection
    ''' rate, in a popup over lblfind. The duration argument is 3000.
    ''' </summary>
    Public Sub MensajitoEmergente()
        If Not PvpEnOtraMOneda Then Exit Sub
        If Not mnushowmsgothers.CheckState = CheckState.Checked Then Exit Sub
        Dim Sece As Double = 0
        If IsNumeric(TxtPrecio.Text) Then
            Sece = TxtPrecio.Text
        End If

        ' A price that is missing, not numeric or 0 shows no popup.
        If Sece = 0 Then Exit Sub

        Dim Precios As String = "Precio en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(Sece, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1) & vbNewLine
        Precios = Precios & "Precio en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(Sece, DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), decTot, 1) & vbNewLine

        MensajeEmergenteTopText(Precios, lblfind, 3000)
    End Sub

    ''' <summary>
    ''' For unit type 0 (whole units), only digits, Backspace and Enter are accepted. Other unit
    ''' types also accept a decimal separator.
    ''' </summary>
    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        If lbltipounidad.Text = DevUniMedidaStr(0) Then
            If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = ChrW(Keys.Enter) Then

            Else
                ' The rejected key is replaced, so it is not entered in the box.
                e.KeyChar = ""
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                ' A dot or comma is first passed through Cambiadecimales, and the filter below
                ' then checks the result.
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Or e.KeyChar = "." Or e.KeyChar = ChrW(Keys.Enter) Then

            Else
                e.KeyChar = ""
            End If

        End If
        ' Enter triggers ProMaked(False) in both modes, after the filter has run.
        If e.KeyChar = ChrW(Keys.Enter) Then
            ProMaked(False)
        End If
    End Sub

    ''' <summary>
    ''' Returns False at once when lockerrorinventa is off. Otherwise it blocks in a loop, showing
    ''' the message and calling Seguro(42, elu), until HRespA is True.
    ''' </summary>
    Private Function BloqueoSupervisor(ByVal elu As String) As Boolean
        If Not lockerrorinventa Then Return False

        ' HRespA is reset first, so an earlier authorization cannot release this lock. This code
        ' never sets it, so only Seguro or code outside this method can end the loop.
        HRespA = False
        While Not HRespA
            MsgBox("¡Producto con error! - Esperando acciones sobre el caso " & vbNewLine & elu, MsgBoxStyle.Exclamation, "Bloqueo de seguridad - Contacte al supervisor")
            Seguro(42, elu)
        End While

    End Function

    Friend Function EmularQuanty() As Boolean
        If lblfind.Text = "" Then Return False
        If txtsearch.Text = "" Then Return False
        If Not IsNumeric(txtcant.Text) Then
            Return False
        End If

        ' A quantity of exactly "0" is treated as 1.
        If txtcant.Text = "0" Then
            txtcant.Text = 1
        End If

        Dim Valorin As Double = 0
        If IsNumeric(TxtPrecio.Text) Then
            Valorin = TxtPrecio.Text
        End If

        ' A price of zero or less is refused and passed to the supervisor lock with a code, name
        ' and quantity description.
        If Valorin <= 0 Then
            MsgBox("¡El Precio de venta es Incorrecto!", MsgBoxStyle.Exclamation, "Precio Igual o menor que Cero (0)")
            BloqueoSupervisor(LblCode.Text & " - " & lblfind.Text & " x " & CDbl(txtcant.Text))
            Return False
        End If

        ' This undoes the collection-rate conversion applied in BuscaporinServicios, so Valorin is
        ' back in the cost's currency.
        If MonedaAlgoritmo > 0 Then
            Dim CambiatePlus As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
            Valorin = PriceInDifMoneyUPS(Valorin, CambiatePlus)
        End If

        Dim Sii As Boolean = True
        If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then Sii = False
        If txtcant.Text = "0" And Sii = False Then
            txtcant.Text = 1
        End If

        ' A CantPseudo of 0 is treated as 1 so that scaling never zeroes the quantity. For
        ' example, a typed 3 with CantPseudo 12 becomes 36.
        If CantPseudo = 0 Then
            CantPseudo = 1
        End If

        ' txtcant is overwritten with the scaled value, so the checks, the rounding and AddItem
        ' all use it. When a later check fails, the typed value is put back, so the next call
        ' scales the typed value again and not the scaled one.
        Dim CantTecleada As String = txtcant.Text
        txtcant.Text = CDbl(txtcant.Text) * CantPseudo

        If IsNumeric(txtcant.Text) = False Then
            MsgBox("¡Cantidad Unidades Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecto")
            txtcant.Text = CantTecleada
            Return False
        End If
        If CDbl(txtcant.Text) <= 0 Then
            MsgBox("¡Cantidad Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Igual a Cero")
            txtcant.Text = CantTecleada
            Return False
        End If

        ' The price must be at least the cost. CDbl here assumes lblfindcosto holds a number.
        If Valorin < CDbl(lblfindcosto.Text) Then
            MsgBox("¡No hay margen de ganancia con este Precio!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
            txtcant.Text = CantTecleada
            txtsearch.Focus()
            Return False
        End If

        ' For whole units the quantity is rounded to an integer, so 2.6 becomes "3". Otherwise
        ' DevFormatoUnidadINT sets the number of decimals: with 3, the pattern is "0.000" and
        ' 1.23456 becomes "1.235".
        If lbltipounidad.Text = DevUniMedidaStr(0) Then
            txtcant.Text = Format(CDbl(txtcant.Text), "0")
        Else
            Dim sec2 As String = "0." & StrDup(DevFormatoUnidadINT(lbltipounidad.Text), "0")
            txtcant.Text = Format(CDbl(txtcant.Text), sec2)
        End If

        ' For a locked product the whole entry is cleared rather than restored, so the typed
        ' quantity is discarded.
        If Val(lbllock.Text) = 1 Then
            MsgBox("¡El producto esta Bloqueado para la Venta!", MsgBoxStyle.Exclamation, "Producto Bloqueado")
            Limpiarctrls()
            txtsearch.Clear()
            txtsearch.Focus()
            Return False
        End If

        Dim gdc As Integer

        ' Kind 1 commits stock through Set_Combos_Compromete. Result 1 adds the line, 2 means not
        ' enough stock and 3 is a data error. Any other result, and 3, exits returning False.
        If Val(lblfindDen.Text) = 1 Then
            gdc = pro.Set_Combos_Compromete(LblCode.Text, CDbl(txtcant.Text), 0, CBool(Val(LblVendeSinex.Text)))
            If gdc = 1 Then
                AddItem(CDbl(txtcant.Text))
                Return True
            ElseIf gdc = 2 Then
                MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
                txtcant.Text = CantTecleada
                Return False
            ElseIf gdc = 3 Then
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                txtcant.Text = CantTecleada
            End If

            Exit Function
        End If

        ' Kind 2 is raw material and is never sold.
        If Val(lblfindDen.Text) = 2 Then '' Materia Prima
            MsgBox("¡Este producto no se puede Vender por ser Materia Prima!", MsgBoxStyle.Exclamation, "Materia Prima")
            txtcant.Text = CantTecleada
            txtsearch.Focus()
            Return False
        End If

        ' Kind 4 is a service, and the line is added without any stock commitment.
        If Val(lblfindDen.Text) = 4 Then
            AddItem(CDbl(txtcant.Text))
            Return True
        End If

        If Val(lblfindDen.Text) = 5 Then
            Exit Function
        End If

        ' Every other kind commits stock through Set_ComprometeProducts with the same result
        ' codes. An unlisted code falls through, and the function returns False.
        gdc = pro.Set_ComprometeProducts(LblCode.Text, CDbl(txtcant.Text), 0, CBool(Val(LblVendeSinex.Text)))
        If gdc = 1 Then
            AddItem(CDbl(txtcant.Text))
            Return True
        ElseIf gdc = 2 Then
            MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
            txtcant.Text = CantTecleada
            Return False
        ElseIf gdc = 3 Then
            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
            txtcant.Text = CantTecleada
            Return False
        End If

    End Function

    ''' <summary>
    ''' Each slot's Tag selects the source of its entry: 1 opens the ContornosI dialog and reads
    ''' DFactureAnswerSTR, and 2 looks up the slot text with TraerComTorno. A slot's record
    ''' "name|CodeA|CodeB|tag|" is kept only if AplicarCont accepts it for the txtcant quantity.
    ''' Slots that are skipped or rejected pass an empty string.
    ''' </summary>
    Private Sub ContornearHere(ByVal iTemSign As String)
        ' When every slot's tag is 0, IncluirContornoItem is not called at all.
        If Val(ct1.Tag) = 0 And Val(ct2.Tag) = 0 And Val(ct3.Tag) = 0 Then Exit Sub

        Dim EsteControl As String = ""
        Dim EsteControl2 As String = ""
        Dim EsteControl3 As String = ""


        If Val(ct1.Tag) <> 0 Then
            ' lblcontorno is shared by the three slots, so it is cleared first to keep one slot's
            ' name from carrying into the next.
            lblcontorno.Text = ""
            Dim CodeA As String = ""
            Dim CodeB As String = ""
            If Val(ct1.Tag) = 1 Then
                ContornosI.PreparaEntorno(0)
                ContornosI.ShowDialog()
                ' The dialog answer is read as name, CodeB, CodeA. With fewer than three parts,
                ' lblcontorno stays empty and the slot is skipped.
                Dim Partes As String() = DFactureAnswerSTR.ToString.Split(New String() {"|"}, StringSplitOptions.None)
                If Partes.Length > 2 Then
                    lblcontorno.Text = Partes(0)
                    CodeB = Partes(1)
                    CodeA = Partes(2)

                End If

            ElseIf Val(ct1.Tag) = 2 Then
                ' TraerComTorno's answer puts CodeA first. For example, "X|Y" with tag 2 records
                ' "name|X|Y|2|".
                Dim Partes As String() = TraerComTorno(ct1.Text).Split(New String() {"|"}, StringSplitOptions.None)
                If Partes.Length > 1 Then
                    lblcontorno.Text = ct1.Text
                    CodeB = Partes(1)
                    CodeA = Partes(0)
                End If
            End If
            If lblcontorno.Text <> "" Then
                If AplicarCont(lblcontorno.Text & "|" & CodeA & "|" & CodeB & "|" & ct1.Tag & "|", CDbl(txtcant.Text)) Then
                    EsteControl = lblcontorno.Text & "|" & CodeA & "|" & CodeB & "|" & ct1.Tag & "|"
                Else

                End If
            End If


        End If

        ' The second slot repeats the first slot's steps, using ct2.
        If Val(ct2.Tag) <> 0 Then
            lblcontorno.Text = ""
            Dim CodeA As String = ""
            Dim CodeB As String = ""
            If Val(ct2.Tag) = 1 Then
                ContornosI.PreparaEntorno(0)
                ContornosI.ShowDialog()
                Dim Partes As String() = DFactureAnswerSTR.ToString.Split(New String() {"|"}, StringSplitOptions.None)
                If Partes.Length > 2 Then
                    lblcontorno.Text = Partes(0)
                    CodeA = Partes(2)
                    CodeB = Partes(1)

                End If

            ElseIf Val(ct2.Tag) = 2 Then
                Dim Partes As String() = TraerComTorno(ct2.Text).Split(New String() {"|"}, StringSplitOptions.None)
                If Partes.Length > 1 Then
                    lblcontorno.Text = ct2.Text
                    CodeB = Partes(1)
                    CodeA = Partes(0)
                End If
            End If
            If lblcontorno.Text <> "" Then
                If AplicarCont(lblcontorno.Text & "|" & CodeA & "|" & CodeB & "|" & ct2.Tag & "|", CDbl(txtcant.Text)) Then
                    EsteControl2 = lblcontorno.Text & "|" & CodeA & "|" & CodeB & "|" & ct2.Tag & "|"
                Else

                End If
            End If


        End If


        ' The third slot repeats the same steps, using ct3.
        If Val(ct3.Tag) <> 0 Then
            lblcontorno.Text = ""
            Dim CodeA As String = ""
            Dim CodeB As String = ""
            If Val(ct3.Tag) = 1 Then
                ContornosI.PreparaEntorno(0)
                ContornosI.ShowDialog()
                Dim Partes As String() = DFactureAnswerSTR.ToString.Split(New String() {"|"}, StringSplitOptions.None)
                If Partes.Length > 2 Then
                    lblcontorno.Text = Partes(0)
                    CodeA = Partes(2)
                    CodeB = Partes(1)

                End If

            ElseIf Val(ct3.Tag) = 2 Then
                Dim Partes As String() = TraerComTorno(ct3.Text).Split(New String() {"|"}, StringSplitOptions.None)
                If Partes.Length > 1 Then
                    lblcontorno.Text = ct3.Text
                    CodeB = Partes(1)
                    CodeA = Partes(0)
                End If
            End If
            If lblcontorno.Text <> "" Then
                If AplicarCont(lblcontorno.Text & "|" & CodeA & "|" & CodeB & "|" & ct3.Tag & "|", CDbl(txtcant.Text)) Then
                    EsteControl3 = lblcontorno.Text & "|" & CodeA & "|" & CodeB & "|" & ct3.Tag & "|"
                End If
            End If
        End If

        ' The place number, place type and adjusted account are passed along with the three
        ' records.
        IncluirContornoItem(iTemSign, EsteControl, EsteControl2, EsteControl3, Val(lblNroPlace.Text), DevTiposPuestosINT(lblTipoPlace.Text), DevNumeroCuentaAjustadoInt(Val(lblcuenta.Text)))

    End Sub
End Class
