' Loads a pre-reservation and its related data from a MySQL database into the AdminProceso form's
' labels, numeric controls and grids. FindPreReserva clears the form, reads one prereserv row and
' shows it. It converts the stored amounts when the reservation currency differs from the process
' currency. It then closes the connection and chains to LlenarReservasHabit,
' CalcularStatusRegistro and LLenarCliente. Every loader opens CoN through ConectaLe and fills a
' fresh table into the shared MyData through the shared MyCommand and MyAdapter, closing with
' CN_Close on both the normal and the exception path. LlenarHuespedes and LlenarRestaurante
' rebuild the guest grid and the pending restaurant order grid in the same way.
Imports System.IO 'necesaria para firmas

Imports MySql.Data.MySqlClient ' PUEDE SER SQL OLD IMPORTS SQLClient
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Partial Public Class AdminProceso
    Inherits System.Windows.Forms.Form

    Friend Function FindPreReserva(ByVal bfind As Integer) As Boolean
        FindPreReserva = False
        ' Clearing first means a missing row, zero id or failed query never leaves data from a
        ' previously shown reservation on screen.
        ClearReserva()
        If bfind = 0 Then
            Exit Function
        End If
        If CBool(ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) = False Then
            Exit Function
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' bfind is an Integer, so the concatenated filter can only contain a number.
        MyCommand.CommandText = "select * FROM prereserv where prid=" & bfind & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' Edit and delete stay disabled unless a row is found; they are re-enabled at the end
            ' of the found branch.
            tledit.Enabled = False
            tlkill.Enabled = False
            FindPreReserva = False
            If MyData.Rows.Count > 0 Then
                FindPreReserva = True
                lblidreserva.Text = Val(MyData.Rows(0).Item("prid").ToString)
                lblfechareserva.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("prdatersv").ToString)
                lblclientereserva.Text = MyData.Rows(0).Item("prname").ToString
                nadultos.Value = Val(MyData.Rows(0).Item("pradultos").ToString)
                nkids.Value = Val(MyData.Rows(0).Item("prkids").ToString)
                ' The stay type is always set to entry 1 here, whereas ClearReserva resets it to
                ' entry 0; it is not read from the row.
                cmbestadia.Text = EstadiasSTR(1)
                ' The guest total is derived from the two numeric controls just set, e.g. 2 adults
                ' and 1 child show 3.
                lblhuespedes.Text = Val(nadultos.Value) + Val(nkids.Value)
                nhabitaciones.Value = Val(MyData.Rows(0).Item("prnrohabita").ToString)
                date1.Value = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("prchin").ToString)
                date2.Value = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("prchout").ToString)
                lblextras.Text = MyData.Rows(0).Item("prextras").ToString
                lblidcliente.Text = Val(MyData.Rows(0).Item("pridcliente").ToString)
                lblci.Text = MyData.Rows(0).Item("prcicliente").ToString
                lblidentifica.Text = DevIdentificaSTR(Val(MyData.Rows(0).Item("pridencliente").ToString))
                lbldircliente.Text = MyData.Rows(0).Item("prdir").ToString
                lbltelcliente.Text = MyData.Rows(0).Item("prtelecliente").ToString
                lblemailcliente.Text = MyData.Rows(0).Item("premailcliente").ToString
                lblidhuesp.Text = Val(MyData.Rows(0).Item("pridhuesped").ToString)
                lblcihuesp.Text = MyData.Rows(0).Item("prprcihuesped").ToString
                lblnamehuesp.Text = MyData.Rows(0).Item("prnamehuesped").ToString
                lblidenhuesp.Text = DevIdentificaSTR(Val(MyData.Rows(0).Item("pridenhuesped").ToString))
                lbltelhuesp.Text = MyData.Rows(0).Item("prtelehuesped").ToString
                lblemailhuesp.Text = MyData.Rows(0).Item("premailhuesped").ToString
                lblstatusreserva.Text = StatusReservacSTR(Val(MyData.Rows(0).Item("prstatus").ToString))
                ' The three amounts are first formatted as stored; the block below overwrites them
                ' when currencies differ.
                lblTpreReserva.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("prtotal").ToString), decTot, 1)
                lblPreAbono.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("prabono").ToString), decTot, 1)
                Lblaplicaparaigtf.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("protrmoneda").ToString), decTot, 1)
                lblmonereserv.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("prmon1").ToString))

                ' Compares the process currency name with the reservation currency name. When they
                ' differ, each stored amount is passed to PriceInDifMoneyUPS with the internal
                ' exchange value of the process currency before formatting.
                If lblmonedaProceso.Text <> lblmonereserv.Text Then
                    lblTpreReserva.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("prtotal").ToString), DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text)), decTot, 1)
                    lblPreAbono.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("prabono").ToString), DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text)), decTot, 1)
                    Lblaplicaparaigtf.Text = My_Formati(PriceInDifMoneyUPS(Reemplazardecimales(MyData.Rows(0).Item("protrmoneda").ToString), DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text)), decTot, 1)
                End If

                ' The numeric prcampo value picks who is billed: 0 shows "Huesped", any other
                ' value shows "Cliente".
                lblaquienfactura.Text = Val(MyData.Rows(0).Item("prcampo").ToString)
                If Val(lblaquienfactura.Text) = 0 Then
                    lblhuespedo.Text = "Huesped"
                Else
                    lblhuespedo.Text = "Cliente"
                End If

                tledit.Enabled = True
                tlkill.Enabled = True
            End If
            ' The connection is closed and every field of row 0 is read before LlenarReservasHabit
            ' runs, because that method reopens CoN and replaces MyData with a new table.
            CN_Close(CoN)
            LlenarReservasHabit(bfind)
            CalcularStatusRegistro()
            LLenarCliente()
        Catch ex As Exception
            CN_Close(CoN)
            FindPreReserva = False
        End Try
    End Function
    ''' <summary>
    ''' Resets every reservation field to its empty default. Both dates take the value shown in
    ''' Main.lblfecaja, and the reservation currency is set to the process currency so no conversion
    ''' applies until a reservation is loaded.
    ''' </summary>
    Sub ClearReserva()
        lblidreserva.Text = 0
        lblfechareserva.Text = ""
        lblclientereserva.Text = ""
        nadultos.Value = 0
        cmbestadia.Text = EstadiasSTR(0)
        nkids.Value = 0
        lblhuespedes.Text = 0
        nhabitaciones.Value = 0
        date1.Value = Main.lblfecaja.Text
        date2.Value = Main.lblfecaja.Text
        lblextras.Text = ""
        lblidcliente.Text = 0
        lblci.Text = ""
        lblidentifica.Text = DevIdentificaSTR(0)
        lbldircliente.Text = ""
        lbltelcliente.Text = ""
        lblemailcliente.Text = ""
        lblidhuesp.Text = 0
        lblcihuesp.Text = ""
        lblnamehuesp.Text = ""
        lblidenhuesp.Text = 0
        lbltelhuesp.Text = ""
        lblemailhuesp.Text = ""
        lblstatusreserva.Text = StatusReservacSTR(0)
        lblTpreReserva.Text = 0
        lblPreAbono.Text = 0
        Lblaplicaparaigtf.Text = 0
        lblmonereserv.Text = lblmonedaProceso.Text
        chkcarro.CheckState = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Rebuilds the 14 room columns, then loads the room lines. A dinu of 0 leaves the grid empty,
    ''' a positive dinu filters on pidpresereva, and a negative dinu leaves the filter empty and so
    ''' loads every row of reservlst.
    ''' </summary>
    Private Sub LlenarReservasHabit(ByVal dinu As Integer)
        dbreser.Columns.Clear()
        dbreser.Columns.Add(0, "Nro. Habit")
        dbreser.Columns.Add(1, "Tipo")
        dbreser.Columns.Add(2, "Categoria")
        dbreser.Columns.Add(3, "ID Plan")
        dbreser.Columns.Add(4, "Precio")
        dbreser.Columns.Add(5, "Moneda")
        dbreser.Columns.Add(6, IVApais.ToString)
        dbreser.Columns.Add(7, "Noches")
        dbreser.Columns.Add(8, "Fct")
        dbreser.Columns.Add(9, "CtFood")
        dbreser.Columns.Add(10, "PFood")
        dbreser.Columns.Add(11, "PtaxOtrs")
        dbreser.Columns.Add(12, "Ingreso")
        dbreser.Columns.Add(13, "Egreso")
        dbreser.Columns(0).Width = 90
        dbreser.Columns(1).Width = 100
        dbreser.Columns(2).Width = 100
        dbreser.Columns(3).Width = 50
        dbreser.Columns(4).Width = 100
        dbreser.Columns(5).Width = 50
        dbreser.Columns(6).Width = 50
        dbreser.Columns(7).Width = 50
        dbreser.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbreser.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbreser.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Totals are recomputed here, before any early exit, so an empty or failed load does not
        ' keep totals from the previous reservation.
        SumarReservacion()
        dbreser.Rows.Clear()

        If dinu = 0 Then
            Exit Sub
        End If
        If CBool(ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) = False Then
            Exit Sub
        End If
        Try
            Dim xfil As Integer
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim xwhere As String = ""
            If dinu > 0 Then
                xwhere = " where pidpresereva=" & dinu
            End If
            MyCommand.CommandText = "select * from reservlst" & xwhere & " order by ptnrohab asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim xprecio As Double
                Dim xmoneda As String
                For xfil = 0 To MyData.Rows.Count - 1
                    xmoneda = DevMonedaSTR(Val(MyData.Rows(xfil).Item("pmoneydif").ToString))
                    xprecio = Reemplazardecimales(MyData.Rows(xfil).Item("pprice").ToString)
                    ' Each room line is checked on its own; a price whose currency differs from
                    ' the process currency is converted with PriceInDifMoneyUPS and rounded by
                    ' My_Formati to decTot decimals.
                    If lblmonedaProceso.Text <> xmoneda Then
                        xprecio = My_Formati(PriceInDifMoneyUPS(xprecio, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text)), decTot, 0)
                    End If
                    ' The value order in this array must match the column order built above: room
                    ' number through check-out date.
                    dbreser.Rows.Add({MyData.Rows(xfil).Item("ptnrohab").ToString, TiposHabitacionesSTR(Val(MyData.Rows(xfil).Item("ptipo").ToString)), CategoriasHabitacionesSTR(Val(MyData.Rows(xfil).Item("pcate").ToString)), MyData.Rows(xfil).Item("pplan").ToString, xprecio, xmoneda, Val(MyData.Rows(xfil).Item("ptax").ToString), MyData.Rows(xfil).Item("pnoche").ToString, MyData.Rows(xfil).Item("pfct").ToString, MyData.Rows(xfil).Item("pifood").ToString, MyData.Rows(xfil).Item("ptfood").ToString, MyData.Rows(xfil).Item("ptaxtoris").ToString, FechaFormatedCustomFromYMD(MyData.Rows(xfil).Item("pdatestart").ToString), FechaFormatedCustomFromYMD(MyData.Rows(xfil).Item("pdatefinish").ToString)})
                Next
            End If
            CN_Close(CoN)
            ' After loading, the reservation currency label shows the process currency, matching
            ' the converted totals computed next.
            lblmonereserv.Text = lblmonedaProceso.Text
            SumarReservacion()
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 20-column guest grid whose first column holds an icon. It returns True only when at
    ''' least one hostinhab row matches account dinucta. A dinucta of 0 exits before the count label
    ''' is reset or rows are cleared, returning the default False.
    ''' </summary>
    Private Function LlenarHuespedes(ByVal dinucta As Integer) As Boolean
        dbhuespedes.Columns.Clear()
        Dim imgColumn As New DataGridViewImageColumn()
        imgColumn.Name = "0"
        imgColumn.HeaderText = "."
        dbhuespedes.Columns.Clear()
        dbhuespedes.Columns.Add(imgColumn)

        dbhuespedes.Columns.Add(1, "Nombre Huesped")
        dbhuespedes.Columns.Add(2, "Tipo ID")
        dbhuespedes.Columns.Add(3, "Identifica")
        dbhuespedes.Columns.Add(4, "Teléfono")
        dbhuespedes.Columns.Add(5, "Correo")
        dbhuespedes.Columns.Add(6, "País origen")
        dbhuespedes.Columns.Add(7, "Destino")
        dbhuespedes.Columns.Add(8, "Nacionalidad")
        dbhuespedes.Columns.Add(9, "Estado Civil")
        dbhuespedes.Columns.Add(10, "F.Nacim")
        dbhuespedes.Columns.Add(11, "Edad")
        dbhuespedes.Columns.Add(12, "Profesión")
        dbhuespedes.Columns.Add(13, "Tipo de Visa")
        dbhuespedes.Columns.Add(14, "Genero")
        dbhuespedes.Columns.Add(15, "ID")
        dbhuespedes.Columns.Add(16, "Tit")
        dbhuespedes.Columns.Add(17, "Estado Proce.")
        dbhuespedes.Columns.Add(18, "Ciudad Proce.")
        dbhuespedes.Columns.Add(19, "Dirección Proce.")

        dbhuespedes.Columns(0).Width = 30
        dbhuespedes.Columns(1).Width = 150
        dbhuespedes.Columns(2).Width = 35
        dbhuespedes.Columns(3).Width = 60
        dbhuespedes.Columns(4).Width = 100
        dbhuespedes.Columns(5).Width = 100
        dbhuespedes.Columns(6).Width = 100
        dbhuespedes.Columns(7).Width = 100
        dbhuespedes.Columns(8).Width = 100
        dbhuespedes.Columns(15).Width = 40

        If dinucta = 0 Then Exit Function
        ' The assigned-guest count is reset before the query and set to the grid's row count after
        ' a successful load.
        LblHuespedasign.Text = 0
        If CBool(ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) = False Then Exit Function
        Try
            Dim xfil As Integer
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim xwhere As String = " where hidcta=" & dinucta

            MyCommand.CommandText = "select * from hostinhab" & xwhere & " order by hnombre asc;"

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            LlenarHuespedes = False
            dbhuespedes.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim xget As Double
                Dim xgenero As Integer
                Dim xedad As Integer
                For xfil = 0 To MyData.Rows.Count - 1
                    xgenero = 0
                    ' The icon index comes from hgenero and the age computed by ObtieneEdad
                    ' against the date in Main.lblfecaja. Gender 0 and age over 12 gives 0, gender
                    ' 0 and age 12 or under gives 2, nonzero and over 12 gives 1, and nonzero and
                    ' 12 or under gives 3. For example, hgenero 1 and age 8 give 3.
                    xget = Val(MyData.Rows(xfil).Item("hgenero").ToString)
                    xedad = ObtieneEdad(MyData.Rows(xfil).Item("hage").ToString, Main.lblfecaja.Text)
                    If xget = 0 Then
                        If xedad > 12 Then
                            xgenero = 0
                        Else
                            xgenero = 2
                        End If
                    Else
                        If xedad > 12 Then
                            xgenero = 1
                        Else
                            xgenero = 3
                        End If
                    End If
                    dbhuespedes.Rows.Add({Nothing, MyData.Rows(xfil).Item("hnombre").ToString.ToUpper, TiposIdentificaSTR(Val(MyData.Rows(xfil).Item("htipoident").ToString)), MyData.Rows(xfil).Item("hidentifica").ToString, MyData.Rows(xfil).Item("htelef").ToString, MyData.Rows(xfil).Item("hcorreo").ToString.ToLower, MyData.Rows(xfil).Item("hcountryprocede").ToString, MyData.Rows(xfil).Item("hdestino").ToString, MyData.Rows(xfil).Item("hnacionalidad").ToString, EstadoCivilSTR(Val(MyData.Rows(xfil).Item("hecivil").ToString)), MyData.Rows(xfil).Item("hage").ToString, xedad, MyData.Rows(xfil).Item("hprofesion").ToString, TipodeVisaSTR(Val(MyData.Rows(xfil).Item("htipovisa").ToString)), TipoGeneroSTR(Val(MyData.Rows(xfil).Item("hgenero").ToString)), Val(MyData.Rows(xfil).Item("hidhuesped").ToString), Val(MyData.Rows(xfil).Item("hstatus").ToString), MyData.Rows(xfil).Item("hstateprocede").ToString, MyData.Rows(xfil).Item("hcityprocede").ToString, MyData.Rows(xfil).Item("haddresprocede").ToString})

                    ' Any guest with a positive hstatus overwrites the guest labels, so with
                    ' several such guests the last one in name order is shown.
                    If Val(MyData.Rows(xfil).Item("hstatus").ToString) > 0 Then
                        lblidhuesp.Text = Val(MyData.Rows(xfil).Item("hidhuesped").ToString)
                        lblnamehuesp.Text = MyData.Rows(xfil).Item("hnombre").ToString.ToUpper
                        lblcihuesp.Text = MyData.Rows(xfil).Item("hidentifica").ToString
                        lbltelhuesp.Text = MyData.Rows(xfil).Item("htelef").ToString
                        lblemailhuesp.Text = MyData.Rows(xfil).Item("hcorreo").ToString.ToLower
                    End If
                    ' Index 1 shows the mon image, 2 kid1, 3 girl, and 0 falls through to dad.
                    If xgenero = 1 Then
                        dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.mon
                    Else
                        If xgenero = 2 Then
                            dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.kid1
                        Else
                            If xgenero = 3 Then
                                dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.girl
                            Else
                                dbhuespedes.Rows(dbhuespedes.RowCount - 1).Cells(0).Value = My.Resources.dad
                            End If
                        End If
                    End If
                    ' The taller row leaves room for the icon image.
                    dbhuespedes.Rows(dbhuespedes.RowCount - 1).Height = 40
                Next
                LlenarHuespedes = True
            End If
            CN_Close(CoN)
            LblHuespedasign.Text = dbhuespedes.RowCount
        Catch ex As Exception
            CN_Close(CoN)
            LlenarHuespedes = False
        End Try
    End Function

    ''' <summary>
    ''' Loads the pending order lines for table or room Ante that match the puesto type
    ''' DevTiposPuestosINT("H") and have lcuenta=0. The grid and totals are cleared first, so a
    ''' failed connection or query leaves an empty grid. It returns True only when at least one line
    ''' was added.
    ''' </summary>
    Private Function LlenarRestaurante(ByVal Ante As Integer) As Boolean
        dbrestaurante.Rows.Clear()
        SumarRestaurant()

        If CBool(ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)) = False Then Return False

        Dim xtpuesto As Integer = DevTiposPuestosINT("H")
        Try
            Dim xfil As Integer
            MyData = New DataTable
            MyCommand.Connection = CoN

            MyCommand.CommandText = "select * FROM npedido where lmesa=" & Ante & " and ltipoi=" & xtpuesto & " and lcuenta=0;"


            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim xcant As Double
            Dim xtax As String
            LlenarRestaurante = False
            If MyData.Rows.Count > 0 Then

                Dim pu, tot, cost As Double

                For xfil = 0 To MyData.Rows.Count - 1
                    ' CDbl throws on text that is not numeric. That sends control to the Catch,
                    ' which returns False and keeps any rows already added.
                    pu = CDbl(MyData.Rows(xfil).Item("lprecio").ToString)
                    tot = CDbl(MyData.Rows(xfil).Item("lsubtotal").ToString)
                    cost = CDbl(MyData.Rows(xfil).Item("lcosto").ToString)
                    xcant = CDbl(MyData.Rows(xfil).Item("lcant").ToString)
                    xtax = DevTaxNameSTR(Val(MyData.Rows(xfil).Item("liva").ToString))
                    ' When Iscambiado is set, unit price, subtotal and cost are converted with
                    ' PriceInDifMoneyDownS using the internal exchange value of the process
                    ' currency.
                    If Iscambiado Then
                        pu = PriceInDifMoneyDownS(pu, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                        tot = PriceInDifMoneyDownS(tot, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                        cost = PriceInDifMoneyDownS(cost, DevMonedaValorcambioInternaDBL(lblmonedaProceso.Text))
                    End If

                    Dim puX, TotX As Double
                    puX = pu : TotX = tot
                    ' puX and TotX hold a second pair of prices. They differ from pu and tot only
                    ' when PvpEnOtraMOneda is set and the process currency is Mone; then the price
                    ' is converted with the collection exchange value of Monex1.
                    If PvpEnOtraMOneda Then
                        If lblmonedaProceso.Text = Mone.ToString Then
                            puX = PriceInDifMoneyDownS(puX, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                            If YesIva Then
                                ' The tax multiplier is built from text. For a 16 rate, Format
                                ' gives "16.00"; removing both separators gives "1600"; prefixing
                                ' "1." gives "1.1600", which Val reads as 1.16. Stripping both
                                ' comma and dot makes this independent of the locale's decimal
                                ' separator.
                                puX = My_Formati(puX * Val("1." & Replace(Replace(Format(DevTaxNowValorDbl(xtax), "00.00"), ",", ""), ".", "")), decTot, 0)
                            End If
                            ' The alternate total is recomputed from the possibly taxed unit
                            ' price, e.g. 1.16 × 3 = 3.48.
                            TotX = My_Formati(puX * xcant, decTot, 0)
                        End If
                    End If

                    ' This 24-value array fills the grid's columns in order. pu and tot use a
                    ' fixed two-decimal format, slots 16 to 21 get blanks and zeros, and the last
                    ' two hold the alternate prices formatted to decTot.
                    dbrestaurante.Rows.Add({xcant, MyData.Rows(xfil).Item("lcode").ToString, MyData.Rows(xfil).Item("ldescribe").ToString, Format(pu, "0.00"), Format(tot, "0.00"), xtax, MyData.Rows(xfil).Item("lmedida").ToString, MyData.Rows(xfil).Item("ldeparta").ToString, MyData.Rows(xfil).Item("lden").ToString, cost, MyData.Rows(xfil).Item("lcmd").ToString, MyData.Rows(xfil).Item("lcmdr").ToString, MyData.Rows(xfil).Item("lcont1").ToString, MyData.Rows(xfil).Item("lcont2").ToString, MyData.Rows(xfil).Item("lcont3").ToString, MyData.Rows(xfil).Item("lmsg").ToString, "", "", "", 0, 0, "", My_Formati(puX, decTot, 1), My_Formati(TotX, decTot, 1)})

                Next
                ' When SiGroupMathProdutcs is set, the added rows are passed to
                ' ReordenarRowsVentas before totals are computed.
                If SiGroupMathProdutcs Then
                    ReordenarRowsVentas(dbrestaurante)
                End If
                LlenarRestaurante = True
            End If
            CN_Close(CoN)
            ' Totals are recalculated over the filled grid; the earlier call covered the cleared
            ' grid.
            SumarRestaurant()
        Catch ex As Exception
            CN_Close(CoN)
            LlenarRestaurante = False
        End Try
    End Function


End Class
