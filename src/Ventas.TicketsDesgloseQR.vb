' Partial code of the sales form that loads products into the current sale from two kinds of
' external tickets and shows totals and status information. Both ticket loaders follow the same
' path: each product code is written into txtsearch, looked up with BuscaPorProductos, its
' quantity placed in txtcant, and EmularQuanty is called to add the line, with successes and
' failures counted. Once loading ends, the search box, quantity box and Label29 are cleared and
' the ticket's companion window is closed. The remaining methods build a totals tooltip, warn
' about places kept open too long, assign an order number and refresh the exchange-rate labels.
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Text
Imports Hotel.Namespace_de_Conexiones
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF.VE
Imports Hotel.ModMain
Imports Hotel.fun_Imp_Export
Imports Hotel.fun_Imp_Export_It


Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------
    Friend Sub ActuaElTicketDesglose()
        ' The scanned text carries the ticket number in characters 2 to 6 and a price in
        ' characters 7 to 14. Val then strips leading zeros, so "00042" becomes "42", and that
        ' form is used for the lookup, the messages and the deletion.
        Dim ncodher As String = Mid(Me.txtsearch.Text, 2, 5) 'TICKET
        Dim valdins As String = Mid(Me.txtsearch.Text, 7, 8) 'PRECIO
        ncodher = Val(ncodher)
        ' Without a configured external ticket server nothing can be looked up, so the form state
        ' is reset and the ticket window closed before leaving.
        If DesgloseMainSer_bal.ToString = "" Then
            Me.mnuticketdes.CheckState = CheckState.Unchecked
            Me.txtsearch.Text = ""
            Me.txtcant.Text = ""
            Me.txtsearch.BackColor = Color.White
            Me.Label29.Text = ""
            ticketinf.Close()
            ticketinf.Dispose()
            MsgBox("¡No se ha establecido un Servidor de Datos de Tickets Externos!", MsgBoxStyle.Exclamation, "No esta definida en configuración")
            Me.txtsearch.Focus()
            Exit Sub
        End If

        Dim allme1 As Boolean = Me.txtcant.Enabled
        Dim contaciclos2 As Integer = 0
        Dim BucNume As Integer = 0
        Dim BuscAcadena As String() = Nothing
        Dim nitcombi As New TicketCasMy
        ' Tries the lookup up to three times, with a one-second pause after each try. The retry
        ' notice appears from the second pass, reading 1 of 3 and then 2 of 3. A result whose
        ' upper bound is 0 (a single element) counts as not found.
        Do
            BuscAcadena = nitcombi.FindTicketDEs(ncodher)
            System.Threading.Thread.Sleep(1000)
            If contaciclos2 > 0 Then
                ticketinf.lblmensaje.Text = "¡Reintentando busqueda " & (contaciclos2) & " de 3 en Ticket en Datos!"
                ticketinf.Refresh()
            End If
            BucNume = UBound(BuscAcadena) : contaciclos2 += 1
        Loop Until BucNume > 0 Or contaciclos2 = 3
        Dim Faila As Integer = 0 ' se incrementa este añadido coma error para saber si cargo todo o no 
        ' When the ticket isn't found, the price taken from the scanned text can instead be sold
        ' as one unit of a service product, unless DesactivarCTRS is set.
        If BucNume = 0 Then 'NO ENCONTRAMOS NADA, NI EN SERVIDOR NI EN BASE DE DATOS SE BUSCARA EL IMPORTE PARA CREAR UN SERVICIO
            MsgBox("¡No existe el Ticket " & ncodher & "!", MsgBoxStyle.Information, "Ticket Inválido")
            If Not DesactivarCTRS Then
                Dim system_Response As Short = MsgBox("¿Desea crear un Producto de SERVICIO por este Total?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ticket Inválido")
                If system_Response = MsgBoxResult.Yes Then
                    ServicioCtrls.TxtCant.Text = "1"
                    ServicioCtrls.TxtPrecio.Text = CDbl(valdins)
                    ServicioCtrls.Txtdescribe.Text = "TICKET CON PRODUCTOS " & ncodher
                    ServicioCtrls.Tag = "v1"
                    ServicioCtrls.TxtCant.Focus()
                    ServicioCtrls.ShowDialog()
                End If
            End If
        Else 'SI ENCONTRAMOS EL TICKET BUSCAREMOS TODOS LOS   PRODUCTOS QUE INCLUYA DICHO TICKET Y LO AGREGAREMOS
            Dim ContAgre As Integer = 0
            Dim contagregaproductos As Integer
            ' Only indices 0 through BucNume - 1 are read, so the last element of the result is
            ' never processed.
            For contagregaproductos = 0 To BucNume - 1
                Dim verycons As String() = Split(BuscAcadena(contagregaproductos), "|")
                ' Only entries whose first field starts with the <!-- marker carry a product. The
                ' code follows the marker, the quantity is field 1 and the unit price is field 4.
                If Strings.Left(verycons(0), 4) = "<!--" Then
                    Dim CodR As String = Mid(verycons(0), 5)
                    Me.txtsearch.Text = CodR 'CODIGO DEL PRODUCTO
                    If Me.BuscaPorProductos(CodR) Then
                        Dim cant As String = Trim(verycons(1))
                        ' Quantity arrives with three implied decimals. It is padded to four
                        ' digits and a point is inserted before the last three, so "1500" becomes
                        ' "1.500" and "5" becomes "0005" and then "0.005", before passing through
                        ' Reemplazardecimales.
                        If IsNumeric(cant) Then cant = Format(Val(cant), "0000")
                        cant = Reemplazardecimales(Strings.Left(cant, Len(cant) - 3) + "." + Strings.Right(cant, 3))
                        Dim precas As String = Reemplazardecimales(verycons(4))
                        Me.txtcant.Text = CDbl(cant)
                        If Not EmularQuanty() Then
                            Dim Tota As Double = 0
                            If IsNumeric(precas) Then Tota = My_Formati(CDbl(precas) * CDbl(cant), decTot, 0)
                            ticketinf.lblmensaje.Text = "¡Fallo al cargar Productos " & CodR & "!"
                            Faila += 1
                        Else
                            ContAgre += 1
                        End If
                    Else
                        ticketinf.lblmensaje.Text = "¡Fallo al cargar el Producto " & CodR & "!"
                        Faila += 1
                    End If
                End If
            Next
            ' After the For loop, contagregaproductos equals BucNume. The ticket is therefore
            ' handed to PNDBAccess_DELETE_SOME only when every read entry was added; an entry
            ' without the marker also prevents this, without raising Faila.
            If ContAgre = contagregaproductos Then
                Call nitcombi.PNDBAccess_DELETE_SOME(ncodher)
            Else
                MsgBox("¡Error al Agregar Productos, " & Faila & " Sin Agregar!", MsgBoxStyle.Exclamation, "No se Agregaron Todos los productos")
            End If
        End If
        ' Cleanup runs on both the found and the not-found paths, and ComoBuscoAqui is reset to 0
        ' alongside the menu check.
        Me.mnuticketdes.CheckState = CheckState.Unchecked
        ComoBuscoAqui = 0
        Me.txtsearch.BackColor = Color.White
        Me.txtsearch.Text = ""
        Me.txtcant.Text = ""
        Me.Label29.Text = ""
        ticketinf.Close()
        ticketinf.Dispose()
        Me.txtsearch.Focus()
    End Sub
    ''' <summary>
    ''' Loads products from a QR payload whose entries are separated by £ and whose fields are
    ''' separated by |, with the code first and the quantity second; "A1|2£B7|0.5" yields two
    ''' entries. A non-numeric quantity becomes 0.
    ''' </summary>
    Friend Sub ActuaElTicketQR(ByVal nparamo As String)
        Dim ObjetQRFilter() As String = Split(nparamo, "£")
        Dim Faila As Integer = 0
        Dim Ganancia As Integer = 0
        For ProdFilter = 0 To UBound(ObjetQRFilter)
            If ObjetQRFilter(ProdFilter) <> "" Then
                Dim ObjProductQR() As String = Split(ObjetQRFilter(ProdFilter), "|")
                ' Entries with fewer than two fields or an empty code are skipped and counted
                ' neither as a success nor as a failure.
                If UBound(ObjProductQR) > 0 Then
                    Dim CdP As String = ObjProductQR(0)
                    Dim DT As Double = 0
                    If IsNumeric(ObjProductQR(1)) Then
                        DT = ObjProductQR(1)
                    End If
                    If CdP <> "" Then
                        Me.txtsearch.Text = CdP
                        If Me.BuscaPorProductos(CdP) Then
                            Me.txtcant.Text = My_Formati(DT, 3, 0)
                            If Not EmularQuanty() Then
                                Faila += 1
                            Else
                                Ganancia += 1
                            End If
                        Else
                            Faila += 1
                        End If
                    End If
                End If
            End If
        Next
        Dim Problema As String = ""
        Dim Resaltante As String = ""
        ' With failures and no successes, an extra warning box comes before the summary. The
        ' summary always shows, and it uses the exclamation icon when nothing was added.
        If Faila > 0 Then
            Problema = vbCrLf & Faila & " Productos con Errores."
            If Ganancia = 0 Then
                MsgBox("¡Ocurrieron " & Faila & " Errores al leer los productos incluidos en el ticket QR!", MsgBoxStyle.Exclamation, "Lectura de Tickets QR con errores")
            End If
        End If
        Dim tipoMen As MsgBoxStyle = MsgBoxStyle.Information
        If Ganancia > 0 Then
            Resaltante = Ganancia & " Productos Incluidos."
        Else
            tipoMen = MsgBoxStyle.Exclamation
        End If
        MsgBox(Resaltante & Problema, tipoMen, "Lectura de Tickets QR")
        Me.txtsearch.BackColor = Color.White
        Me.txtsearch.Text = ""
        Me.txtcant.Text = ""
        Me.Label29.Text = ""
        TiqketQR.Close()
        TiqketQR.Dispose()
        Me.txtsearch.Focus()
    End Sub
    '------------------------

    Private Sub label10_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles label10.MouseHover
        ' Builds the text for LblTotalVentaClon's tooltip, although the handler is wired to
        ' label10's hover.
        Dim Cadena As New System.Text.StringBuilder
        Cadena.Length = 0
        'LOS CALCULOS DE VENTAS SE REALIZAN EN DEVOLAR U OTRA MONEDA
        If Val(Me.lbltotalarticulos.Text) > 0 Then
            Cadena.Append("Total Articulos en documento " & (My_Formati(Me.lbltotalarticulos.Text, decTot, 0)) & vbCrLf)
        End If
        Cadena.Append("Sub Total " & Mone.ToString & " " & My_Formati(Me.lblsubTotal.Text, decTot, 0) & vbCrLf) 'SUB TOTAL
        ' Converted subtotals appear only when prices are shown in other currencies. Each uses the
        ' collection exchange rate for its currency, and the second currency appears only when
        ' Monex2 is set.
        If PvpEnOtraMOneda Then
            Cadena.Append("Sub Total en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(Me.lblsubTotal.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1) & vbCrLf) ' SUB TOTAL MONEDA 1
            If Monex2.ToString <> "" Then
                Cadena.Append("Sub Total en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(Me.lblsubTotal.Text, DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), decTot, 1) & vbCrLf & vbCrLf) 'SUB TOTAL MONEDA 2
            End If
        End If
        'Multi Imponible, BIG PRIVILEJE
        If Val(Me.lblb1.Text) > 0 Then
            ' Each of the three tax rates contributes a base line and a tax line, and both are
            ' shown only when that base is positive.
            Cadena.Append("Base imp. a " & Format(Iva1, "00") & " % " & Mone.ToString & " " & My_Formati(Me.lblb1.Text, decTot, 0) & vbCrLf)
        End If
        If Val(Me.lblb1.Text) > 0 Then
            Cadena.Append(IVApais.ToString & "  " & Format(Iva1, "00") & " % " & Mone.ToString & " " & My_Formati(Me.lbli1.Text, decTot, 0) & vbCrLf)
        End If
        If Val(Me.lblb2.Text) > 0 Then
            Cadena.Append("Base imp. a " & Format(Iva2, "00") & " % " & Mone.ToString & " " & My_Formati(Me.lblb2.Text, decTot, 0) & vbCrLf)
        End If
        If Val(Me.lblb2.Text) > 0 Then
            Cadena.Append(IVApais.ToString & "  " & Format(Iva2, "00") & " % " & Mone.ToString & " " & My_Formati(Me.lbli2.Text, decTot, 0) & vbCrLf)
        End If
        If Val(Me.lblb3.Text) > 0 Then
            Cadena.Append("Base imp. a " & Format(Iva3, "00") & " % " & Mone.ToString & " " & My_Formati(Me.lblb3.Text, decTot, 0) & vbCrLf)
        End If
        If Val(Me.lblb3.Text) > 0 Then
            Cadena.Append(IVApais.ToString & "  " & Format(Iva3, "00") & " % " & Mone.ToString & " " & My_Formati(Me.lbli3.Text, decTot, 0) & vbCrLf)
        End If
        If Val(Me.lblexento.Text) > 0 Then
            Cadena.Append("Exento      " & Mone.ToString & " " & My_Formati(Me.lblexento.Text, decTot, 0) & vbCrLf)
        End If
        ' The total in the main currency uses the label text as it is, while the converted totals
        ' parse it with CDbl before conversion.
        Cadena.Append("Total a Pagar en " & Mone.ToString & " " & Me.lbltotalVenta.Text & vbCrLf) 'FORMULA
        If PvpEnOtraMOneda Then
            Cadena.Append("Total a Pagar en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(Me.lbltotalVenta.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), decTot, 1) & vbCrLf)
            If Monex2.ToString <> "" Then
                Cadena.Append("Total a Pagar en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(Me.lbltotalVenta.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), decTot, 1) & vbCrLf & vbCrLf)
            End If
        End If
        ' ToolTipTitle and ToolTipIcon are properties of the tpl1 component, so they apply to
        ' every tip it shows.
        tpl1.SetToolTip(LblTotalVentaClon, Cadena.ToString)
        tpl1.ToolTipTitle = "Detalle de Totales y Monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub AnalizarMesa()
        ' Measures the hours from the place's opening date and time to the main window's cash date
        ' and clock. At 6 hours or more, for example 7.5, the user is warned and AlertadeFraude is
        ' set; this method never clears it.
        Dim fechita As String = FechaFormatedCustomFromYMD(LblFechaInicia.Text)
        Dim Poshorrormeantoe As String = LblHoraInicia.Text
        Dim calculo As String = CalcHoras(fechita, Main.lblfecaja.Text, PrepararFormatoTimeFree(Poshorrormeantoe), PrepararFormatoTimeFree(Main.LblHora.Text))
        If Val(calculo) >= 6 Then
            MsgBox("El puesto " & lblTipoPlace.Text & " " & lblNroPlace.Text & " con Fecha Apertura: " & fechita & vbCrLf & "Hora Apertura: " & Poshorrormeantoe & vbCrLf & " Presenta mas de " & calculo & " horas abierto con productos y servicios incluidos, lo que activa las opciones de seguridad y control de fraude, tenga en cuenta que este puesto debe ser cerrado para poder finalizar las operaciones diarias.", MsgBoxStyle.Exclamation, "Alerta por tiempo excesivo en Puestos")
            AlertadeFraude = True
        End If
    End Sub
    Friend Sub ImplementarMarcasTerceros(ByVal isTerceros As Boolean, ByVal nnombre As String, ByVal nrif As String, ByVal nid As Integer)
        ' Delegates entirely to AutoSumaFac.
        AutoSumaFac()
    End Sub
    Public Sub ValidarNumerodePedido()
        ' Val yields 0 for a blank or non-numeric label, so an order number is taken from
        ' AumentarNumbers only when none is shown, and an existing number is kept.
        If Val(LblPedido.Text) = 0 Then LblPedido.Text = AumentarNumbers("i"c)
    End Sub
    '------------------------
    Private Sub RecargarTasasHere()
        ' A positive Vmonexa1 shows the rate through My_Formati next to the main currency name;
        ' zero or a negative value clears both labels.
        If Vmonexa1 > 0 Then
            Me.LblVtasades.Text = "Tasa Cambio " & Mone.ToString
            Me.LblTasaMain.Text = My_Formati(Vmonexa1, decTot, 1)
        Else
            Me.LblVtasades.Text = ""
            Me.LblTasaMain.Text = ""
        End If
    End Sub

End Class
