' Handles the reservation form's stay times and its list of extra services. TimeProcess fills the
' check-in and check-out fields from the stay type. BuscaporinServicios looks up a service code,
' prices it and stores it as an order row for the reservation. Removing a service edits the
' dbservicios grid, and GuardarDatosService then rewrites all of the reservation's service rows
' from that grid. LlenarServicios reloads the grid from the database and SumarServicios totals it.
' Iscambiado drives currency conversion in both directions, and every one of these methods relies
' on the same grid column order.
Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Amor.EstadiasINT picks the stay type. Type 1 keeps fixed times: 13:00:00 in and 11:00:00 out
    ''' by default, or the HHmmss pair from stimeinoutel. It leaves date2 untouched. Types 2 and 3
    ''' take the current time as check-in and add tmestmedia or tmestcorta hours to date1 plus that
    ''' time. The new date goes into date2 and its time becomes check-out. Any other type adds zero.
    ''' </summary>
    Public Sub TimeProcess(ByVal Nnombre As String)
        Dim EstaT As Integer
        EstaT = Amor.EstadiasINT(Nnombre)

        Dim minutesum As Integer = 0
        Dim MinTiempoEX_As_String As String = "13:00:00"
        Dim MaxTiempoEx_As_String As String = "11:00:00"

        If EstaT = 1 Then
            If stimeinoutel.ToString <> "" Then
                Dim oStrings() As String
                ' The appended "|" makes sure oStrings(1) exists even when stimeinoutel has no
                ' separator. For example, "130000|110000" gives "13:00:00" and "11:00:00".
                oStrings = Split(stimeinoutel.ToString & "|", "|")
                MinTiempoEX_As_String = Strings.Left(oStrings(0), 2) & ":" & Mid(oStrings(0), 3, 2) & ":" & Mid(oStrings(0), 5, 2)
                MaxTiempoEx_As_String = Strings.Left(oStrings(1), 2) & ":" & Mid(oStrings(1), 3, 2) & ":" & Mid(oStrings(1), 5, 2)
            End If
            minutesum = 0
        Else
            If EstaT = 2 Then
                minutesum = tmestmedia
            ElseIf EstaT = 3 Then
                minutesum = tmestcorta
            Else
                minutesum = 0
            End If


            MinTiempoEX_As_String = date1.Value.ToShortDateString & " " & Format(Microsoft.VisualBasic.TimeOfDay, "HH:mm:ss")

            ' The count is added in hours, not minutes, despite the variable name. With the
            ' current time 14:30:00 and tmestmedia 4, obj is 18:30:00 on date1's day. From
            ' 22:00:00, adding 4 gives 02:00:00 on the next day.
            Dim obj As DateTime = DateAdd(DateInterval.Hour, minutesum, CDate(MinTiempoEX_As_String))
            MinTiempoEX_As_String = Format(Microsoft.VisualBasic.TimeOfDay, "HH:mm:ss")
            ' The date is rebuilt as text in day/month/year order. When eDec is set it uses
            ' month/day/year instead, and CDate then parses that text for date2.
            Dim FechaNext As String = Format(obj.Day, "00") & "/" & Format(obj.Month, "00") & "/" & Format(obj.Year, "0000")
            If eDec Then
                FechaNext = Format(obj.Month, "00") & "/" & Format(obj.Day, "00") & "/" & Format(obj.Year, "0000")
            End If
            ' Check-out shows only obj's time of day; date2 carries the date.
            Dim Asa As String = Format(CDate(obj.TimeOfDay.ToString), "HH:mm:ss")
            date2.Value = CDate(FechaNext)
            MaxTiempoEx_As_String = Asa
        End If

        txthoraingreso.Text = MinTiempoEX_As_String
        txthorasalida.Text = MaxTiempoEx_As_String
    End Sub
    ''' <summary>
    ''' Entering either reservation tab reruns the save check for tlsave and tab2.
    ''' </summary>
    Private Sub TabReserva2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabReserva2.Enter
        VerificalValidarGuardar()
    End Sub
    Sub VerificalValidarGuardar()
        ModMain.VerificalValidarGuardar(tlsave, tab2)
    End Sub
    Private Sub TabReserva3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabReserva3.Enter
        VerificalValidarGuardar()
    End Sub
    Private Sub tladdservicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tladdservicio.Click
        ' Adding is blocked while tlsave is enabled, when no reservation id is loaded, and for
        ' reservations whose status is "Aplicada".
        If tlsave.Enabled Then Exit Sub
        If Val(lblidreserva.Text) = 0 Then Exit Sub
        If lblstatus.Text = "Aplicada" Then
            MsgBox("¡Esta reservación ya esta aplicada!", MsgBoxStyle.Exclamation, "Reservación Aplicada")
            Exit Sub
        End If
        ' The dialog is set up before ShowDialog because it runs modally.
        ListadoServicios.lblllamada.Text = "reserva"
        ListadoServicios.btnadd.Enabled = True
        ListadoServicios.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns True only when the code is found and AddProductenPlaces succeeds. A failed
    ''' connection or any exception returns False.
    ''' </summary>
    Friend Function BuscaporinServicios(ByVal bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = ("select scode, sdescribe, sdepartamento, scosto, sventa1, sporc1, sventa2, sporc2, smedida, siva, smoneydif FROM servicios where scode = @scode ")
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@scode", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim Reg As Boolean = False
            If MyData.Rows.Count > 0 Then
                ' vSstxs slots are 0 code, 1 description, 2 department, 3 tax name and 4 unit; the
                ' remaining slots are unused here.
                Dim vSstxs(10) As String
                vSstxs(0) = MyData.Rows(0).Item("scode").ToString
                vSstxs(1) = MyData.Rows(0).Item("sdescribe").ToString
                vSstxs(2) = MyData.Rows(0).Item("sdepartamento").ToString
                vSstxs(3) = MyData.Rows(0).Item("siva").ToString.ToUpper
                ' When IsContribuyente is false, the service's own tax name is replaced by the tax
                ' name at index 0.
                If Not IsContribuyente Then vSstxs(3) = DevTaxNameSTR(0)
                vSstxs(4) = MyData.Rows(0).Item("smedida").ToString

                Dim smoneydif As Short = Val(MyData.Rows(0).Item("smoneydif").ToString)

                Dim costseted As Double = 0
                If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then costseted = Reemplazardecimales(MyData.Rows(0).Item("scosto").ToString)
                ' The cost is always converted with the service currency's rate. The sale prices
                ' below are converted only when that currency differs from LblmonedaProceso.
                costseted = PriceInDifMoneyUPS(costseted, DevMonedaValorcambioInternaDBL(DevMonedaSTR(smoneydif)))

                Dim isrecarg As Integer = 4
                Dim NNprecio1 As Double = 0
                Dim NNprecio2 As Double = 0
                ' CDbl throws on an empty or non-numeric sventa value, and the Catch then returns
                ' False without adding anything.
                If CDbl(MyData.Rows(0).Item("sventa1").ToString) > 0 Then
                    NNprecio1 = Reemplazardecimales(MyData.Rows(0).Item("sventa1").ToString)
                Else : NNprecio1 = 0 : End If
                If CDbl(MyData.Rows(0).Item("sventa2").ToString) > 0 Then
                    NNprecio2 = Reemplazardecimales(MyData.Rows(0).Item("sventa2").ToString)
                Else : NNprecio2 = 0 : End If
                If Not (smoneydif = DevMonedaID(LblmonedaProceso.Text)) Then
                    NNprecio1 = PriceInDifMoneyUPS(NNprecio1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(smoneydif)))
                    NNprecio2 = PriceInDifMoneyUPS(NNprecio2, DevMonedaValorcambioInternaDBL(DevMonedaSTR(smoneydif)))
                End If
                ' With PredBs2 set, price 2 replaces price 1 unless price 2 is zero.
                If PredBs2 = True And NNprecio2 > 0 Then NNprecio1 = NNprecio2


                Dim porc_ext As Double = DevTaxNowValorDbl(vSstxs(3))
                Dim precio_x As Double = My_Formati(NNprecio1, decTot, 0)
                ' With YesIva the price already includes tax, so it is divided back out. The
                ' Replace drops the decimal separator, comma or dot ("16,00" or "16.00" becomes
                ' "1.1600", read as 1.16). Either way 116 at
                ' 16% gives 100. This only holds for rates below 100.
                If YesIva Then precio_x = My_Formati(precio_x / Val("1." & Replace(Replace(Format(porc_ext, "00.00"), ",", ""), ".", "")), decTot, 0)
                ' Services are added one at a time with quantity 1, so the total equals the unit
                ' price.
                Dim cant As Double = 1
                Dim Total_prec As Double = My_Formati(precio_x * cant, decTot, 0)
                Dim pcosto As Double = My_Formati(costseted, decTot, 0)
                ' The 4 and 1 are the ltipoi and lcuenta values that GuardarDatosService deletes
                ' by. isrecarg 4 fills the slot where GuardarDatosService passes grid column 8.
                If AddProductenPlaces(Val(lblidreserva.Text), 4, 1, cant, vSstxs(0), vSstxs(1), My_Formati(precio_x, decTot, 0), My_Formati(Total_prec, decTot, 0), DevTaxNameINT(vSstxs(3)), vSstxs(4), vSstxs(2), isrecarg, My_Formati(pcosto, decTot, 0), 0, 0, "", "", "", YoSoy, "", 0, 0, 0, 0, "", 0, 0) Then Reg = True Else Reg = False
            End If
            ' The connection is closed here because LlenarServicios opens its own.
            CN_Close(CoN)
            ' The reload, totals and status update run whether or not the code was found; Reg only
            ' reports whether a row was added.
            LlenarServicios(Val(lblidreserva.Text))
            SumarCuentas()
            Dim nposta As Integer = 1
            ' Status 2 is set when the required count equals the assigned count, otherwise 1. It
            ' is sent with the reservation total from lbltreserva.
            If Val(lblrequerida.Text) = Val(lblasignada.Text) Then nposta = 2
            ReservChangueStatus(Val(lblidreserva.Text), nposta, CDbl(lbltreserva.Text))
            FindReservaX(Val(lblidreserva.Text))
            ListarReservaciones(cmblist1.Text)
            Return Reg
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Sub dbservicios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbservicios.Click
        If dbservicios.Rows.Count = 0 Then Exit Sub
        ' Stores the picked row in Slrow4 for tlquitaservicio and enables that button.
        Slrow4 = dbservicios.CurrentRow.Index
        HServlooks(True)
    End Sub
    Private Sub dbservicios_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbservicios.KeyUp
        If dbservicios.Rows.Count = 0 Then Exit Sub
        Slrow4 = dbservicios.CurrentRow.Index
        HServlooks(True)
    End Sub
    Private Sub tlquitaservicio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlquitaservicio.Click
        If tlsave.Enabled Then Exit Sub
        If lblstatus.Text = "Aplicada" Then Exit Sub
        If Val(lblidreserva.Text) = 0 Then Exit Sub
        Dim result As Short = MsgBox("¿Desea Eliminar este Servicio adicional de la Reservación actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Servicio de Reservación")
        If result = MsgBoxResult.No Then Exit Sub
        ' The row leaves the grid first, then GuardarDatosService rewrites the database from what
        ' remains. An emptied grid therefore deletes every service row of the reservation.
        If dbservicios.Rows.Count > 1 Then
            dbservicios.Rows.RemoveAt(Slrow4)
        Else : dbservicios.Rows.Clear() : End If
        If GuardarDatosService() Then
            LlenarServicios(Val(lblidreserva.Text))
            MsgBox("¡Servicio Removido Satisfactoriamente!", MsgBoxStyle.Information, "Servicio Removido de la Reservación actual")
            HServlooks(False)
            SumarCuentas()
        End If
    End Sub
    Friend Function GuardarDatosService() As Boolean
        ' Because the delete comes first, the grid is the only source of the rows written back. If
        ' the delete fails, nothing is written and False is returned.
        If Not CrearVarios("delete from npedido where lmesa=" & Val(lblidreserva.Text) & " and ltipoi =4 and lcuenta=1;", 0) Then Return False
        Dim la, filasR As Integer
        filasR = dbservicios.Rows.Count - 1
        Dim Slrow41 As Integer
        ' Once the delete succeeds the result is True; la counts successful inserts but does not
        ' affect the return value.
        For Slrow41 = 0 To filasR
            ' pcosto reads column 4, which LlenarServicios fills with the subtotal, and isrecarg
            ' reads column 9, the cost. They go into the argument positions where
            ' BuscaporinServicios passes the total and the cost.
            Dim precios As Double = dbservicios.Item(3, Slrow41).Value
            Dim pcosto As Double = dbservicios.Item(4, Slrow41).Value
            Dim isrecarg As Double = dbservicios.Item(9, Slrow41).Value
            ' LlenarServicios showed these converted when Iscambiado is set; they are stored back
            ' in the original currency.
            If Iscambiado Then
                precios = PriceInDifMoneyUPS(precios, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
                pcosto = PriceInDifMoneyUPS(pcosto, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
                isrecarg = PriceInDifMoneyUPS(isrecarg, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
            End If
            ' Grid columns map as LlenarServicios fills them: 0 quantity, 1 code, 2 description, 5
            ' tax name, 6 unit, 7 department, 8 lden, and 10 to 15 lcmd through lmsg.
            If AddProductenPlaces(Val(lblidreserva.Text), 4, 1, dbservicios.Item(0, Slrow41).Value, dbservicios.Item(1, Slrow41).Value, dbservicios.Item(2, Slrow41).Value, precios, pcosto, DevTaxNameINT(dbservicios.Item(5, Slrow41).Value), dbservicios.Item(6, Slrow41).Value, dbservicios.Item(7, Slrow41).Value, Val(dbservicios.Item(8, Slrow41).Value), isrecarg, Val(dbservicios.Item(10, Slrow41).Value), dbservicios.Item(11, Slrow41).Value, dbservicios.Item(12, Slrow41).Value, dbservicios.Item(13, Slrow41).Value, dbservicios.Item(14, Slrow41).Value, YoSoy, dbservicios.Item(15, Slrow41).Value, 0, 0, dbservicios.Item(19, Slrow41).Value, Val(dbservicios.Item(20, Slrow41).Value), dbservicios.Item(21, Slrow41).Value, 0, 0) Then la += 1
        Next
        Return True
    End Function
    Private Sub HServlooks(ByVal truep As Boolean)
        tlquitaservicio.Enabled = truep
    End Sub
    ''' <summary>
    ''' Returns True only when at least one row is loaded. Both the empty and the loaded path end by
    ''' recomputing totals through SumarCuentas.
    ''' </summary>
    Private Function LlenarServicios(ByVal ante As Integer) As Boolean
        dbservicios.Rows.Clear()
        ' Run on the emptied grid, this resets the service totals to zero before loading.
        SumarServicios()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        ' Slrow4 is local here, so a reload leaves the form-level selection used for removal
        ' unchanged.
        Dim Slrow4, tipo_i As Integer
        ' Rows are selected by the type that DevTiposPuestosINT returns for "H", together with
        ' lmesa and account 1.
        tipo_i = DevTiposPuestosINT("H")
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * FROM npedido where lmesa =" & ante & " and ltipoi =" & tipo_i & " and lcuenta=1;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim F As Integer = 0
            Dim Reg As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim filas As Integer
                filas = MyData.Rows.Count - 1
                For Slrow4 = 0 To filas
                    Dim PrecioVa As Double = Reemplazardecimales(MyData.Rows(Slrow4).Item("lprecio").ToString)
                    Dim totalVa As Double = Reemplazardecimales(MyData.Rows(Slrow4).Item("lsubtotal").ToString)
                    Dim costoVa As Double = Reemplazardecimales(MyData.Rows(Slrow4).Item("lcosto").ToString)
                    ' DownS converts stored values for display; GuardarDatosService applies UPS
                    ' with the same rate to store them back.
                    If Iscambiado Then
                        PrecioVa = PriceInDifMoneyDownS(PrecioVa, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
                        totalVa = PriceInDifMoneyDownS(totalVa, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
                        costoVa = PriceInDifMoneyDownS(costoVa, DevMonedaValorcambioInternaDBL(LblmonedaProceso.Text))
                    End If
                    dbservicios.Rows.Add(Reemplazardecimales(MyData.Rows(Slrow4).Item("lcant").ToString), _
                                            MyData.Rows(Slrow4).Item("lcode").ToString, _
                                            MyData.Rows(Slrow4).Item("ldescribe").ToString, _
                                            Format(PrecioVa, "0.00"), _
                                            Format(totalVa, "0.00"), _
                                            DevTaxNameSTR(Val(MyData.Rows(Slrow4).Item("liva").ToString)), _
                                            MyData.Rows(Slrow4).Item("lmedida").ToString, _
                                            MyData.Rows(Slrow4).Item("ldeparta").ToString, _
                                            MyData.Rows(Slrow4).Item("lden").ToString, _
                                            costoVa, _
                                            MyData.Rows(Slrow4).Item("lcmd").ToString, _
                                            MyData.Rows(Slrow4).Item("lcmdr").ToString, _
                                            MyData.Rows(Slrow4).Item("lcont1").ToString, _
                                            MyData.Rows(Slrow4).Item("lcont2").ToString, _
                                            MyData.Rows(Slrow4).Item("lcont3").ToString, _
                                            MyData.Rows(Slrow4).Item("lmsg").ToString)
                Next
                CN_Close(CoN)
                ' When SiGroupMathProdutcs is set, the loaded rows are regrouped by
                ' ReordenarRowsVentas.
                If SiGroupMathProdutcs = True Then ReordenarRowsVentas(dbservicios)
                Reg = True
            Else
                CN_Close(CoN)
            End If
            SumarCuentas()
            Return Reg
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Friend Sub SumarServicios()
        lbltservicios.Text = My_Formati(0, decTot, 1)
        lbltserviciosaslcambio.Text = My_Formati(0, decTot, 1)
        lbltotrser.Text = 0

        Dim tots As Double = 0
        Dim numev As Double = 0
        Dim Fila As Short
        For Fila = 0 To dbservicios.Rows.Count - 1
            Dim precio As Double = 0
            ' A non-numeric price counts as zero. The quantity in column 0 goes through CDbl.
            If IsNumeric(dbservicios.Item(3, Fila).Value) Then precio = dbservicios.Item(3, Fila).Value
            Dim subtot As Double = My_Formati(precio * CDbl(dbservicios.Item(0, Fila).Value), decTot, 0)
            Dim por As Double = DevTaxNowValorDbl(dbservicios.Item(5, Fila).Value)
            ' The rate is formatted "00.00", its separator removed and "0." prefixed. So 16
            ' becomes "1600", read as 0.16, and a subtotal of 100 gives 16 tax and 116 in total. A
            ' rate of 5 gives 0.05. This only holds for rates below 100.
            Dim ImporIVA As Double = My_Formati(subtot * Val("0." & Replace(Replace(Format(por, "00.00"), ",", ""), ".", "")), decTot, 0)
            Dim MontoTot As Double = My_Formati(ImporIVA + subtot, decTot, 0)
            tots += MontoTot
            If IsNumeric(dbservicios.Item(0, Fila).Value) Then numev += CDbl(dbservicios.Item(0, Fila).Value)
            ' Rows where any of lcont1 to lcont3 (columns 12 to 14) is non-empty are highlighted
            ' LightCoral; all others are reset to white.
            If dbservicios.Item(12, Fila).Value <> "" Or dbservicios.Item(13, Fila).Value <> "" Or dbservicios.Item(14, Fila).Value <> "" Then ColorearUnaLinea(dbservicios, Fila, Color.LightCoral) Else ColorearUnaLinea(dbservicios, Fila, Color.White)
        Next Fila

        ' lbltotrser holds the summed quantities, not the row count.
        lbltotrser.Text = numev
        lbltservicios.Text = My_Formati(tots, decTot, 1)
        ' The converted-total label gets the same sum, read back from lbltservicios' formatted
        ' text.
        lbltserviciosaslcambio.Text = My_Formati(CDbl(lbltservicios.Text), decTot, 1)
    End Sub

End Class
