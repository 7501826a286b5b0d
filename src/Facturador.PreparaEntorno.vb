' Prepares the invoicing form for a reservation. It loads the holder's details, rebuilds the
' accounts grid and fills it with one query per account id, then builds the invoice items either
' as an advance payment or as the hotel service. PreparaEntornoFacturar drives the sequence:
' IniciarColumnas runs before LlenarCuentasUnicas, whose rows are later read back by fixed column
' index, and MontaLosItems runs only after the grid is filled. LlenarCuentasUnicas adds each row's
' restaurant amount to the form field nmontoGresturan and reads the general exchange rate label
' set earlier. Both exit paths end in Close, and closing the form disposes it.
Partial Public Class Facturador
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub


    Private Sub Facturador_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True when at least one account id loaded rows. Example: ncuentas {5, 0, 8} skips the
    ''' 0 and queries 5 and 8; if both return rows, ltCuentas is 2, so the room label is left blank
    ''' and lblIdCuenta keeps the 0 set below.
    ''' </summary>
    Friend Function PreparaEntornoFacturar(Adelanto As Byte, nadelantoMOnto As Double, ncuentas() As Integer, idTitularReserva As Integer, _
                                           TipoClienteHUesped As Byte, RerservaId As Integer, riftitular As String, nombreTitular As String, _
                                           dirTitular As String, teleTitular As String, emailTitular As String, nmoneda As String, NtasaCambio As Double, _
                                           npedidoGlobal As Integer) As Boolean
        lblIdCuenta.Text = 0
        lblidHuspedorCustomer.Text = idTitularReserva
        LimpiarDatosAqui()
        esUnAdelanto = Adelanto
        NmontoAdelanto = nadelantoMOnto
        cmbCustomerorHuesped.Items.Clear()
        cmbCustomerorHuesped.Items.Add(CustomerOrHuespedSTR(0))
        cmbCustomerorHuesped.Items.Add(CustomerOrHuespedSTR(1))
        ' TipoClienteHUesped is used as an index into CustomerOrHuespedSTR, so it matches one of
        ' the two items just added only when it is 0 or 1.
        cmbCustomerorHuesped.Text = CustomerOrHuespedSTR(TipoClienteHUesped)
        txtNombreTitular.Text = nombreTitular
        txtRifTitular.Text = riftitular
        lblDirv.Text = dirTitular
        lbltelV.Text = teleTitular
        LblEmail.Text = emailTitular
        lblIdReserva.Text = RerservaId
        lblMonedaFact.Text = nmoneda
        Label24.Text = Mone.ToString
        Label39.Text = Monex1.ToString
        ' Set before the accounts are loaded because LlenarCuentasUnicas takes this label as the
        ' rate for rows with nothing invoiced yet.
        lblTasaCambioGeneral.Text = My_Formati(NtasaCambio, decTot, 1)
        ' Also empties the grid, so the row count checked below counts only rows added during this
        ' call.
        IniciarColumnas()
        Dim vivoCia As Boolean = False
        ' Reset here because each LlenarCuentasUnicas call adds its rows' restaurant amounts to
        ' this total.
        nmontoGresturan = 0
        Dim ltCuentas As Integer
        If ncuentas.Length > 0 Then
            For y As Integer = 0 To ncuentas.Length - 1
                If ncuentas(y) > 0 Then
                    ' Counts ids that produced at least one row; a failed or empty query adds
                    ' nothing, and one id may add several rows.
                    If LlenarCuentasUnicas(ncuentas(y)) Then
                        ltCuentas += 1
                    End If
                End If
            Next
        End If
        ' The stored order number and rate are used only when the grid holds exactly one row; with
        ' any other row count the order number comes from npedidoGlobal.
        If dbCuentas.RowCount = 1 Then
            ' Column 21 holds cpedidopago; when npedidoGlobal is not 0, lblPedido is left
            ' unchanged in this branch.
            If (npedidoGlobal = 0) And Val(dbCuentas.Item(21, 0).Value) > 0 Then
                lblPedido.Text = Val(dbCuentas.Item(21, 0).Value)
            End If
            ' Columns 22 and 13 hold the rate used for the row and its invoiced amount, as placed
            ' by LlenarCuentasUnicas.
            Dim lcurkl As Double = dbCuentas.Item(22, 0).Value
            Dim lnroha As Double = dbCuentas.Item(13, 0).Value
            ' The stored rate is restored only when the row has a rate and something already
            ' invoiced. It is read from the rate column of that grid row.
            If (lcurkl > 0) And (lnroha > 0) Then
                lblTasaCambioGeneral.Text = lcurkl

            End If
        Else
            lblPedido.Text = npedidoGlobal
        End If
        ELocal_inicia(dbItems)
        MontaLosItems()
        ' Read after MontaLosItems, so it reflects the items just built; this method only enables
        ' the pay-and-invoice button, it never disables it.
        If CType(lblTotalCuenta.Text, Double) > 0 Then TlPagaryFacturar.Enabled = True
        If ltCuentas > 0 Then
            If ltCuentas = 1 Then
                ' With one loaded account, the last grid row gives the account id (column 16) and
                ' the room number (column 1).
                lblIdCuenta.Text = Val(dbCuentas.Item(16, dbCuentas.RowCount - 1).Value)
                lblCiHuesped.Text = txtRifTitular.Text
                lblNameHuesped.Text = txtNombreTitular.Text
                lblNroHabitac.Text = dbCuentas.Item(1, dbCuentas.RowCount - 1).Value
            Else
                lblCiHuesped.Text = txtRifTitular.Text
                lblNameHuesped.Text = txtNombreTitular.Text
                lblNroHabitac.Text = ""
            End If
            Return True
        Else
            ' vivoCia is never changed, so when no account loaded the result is False.
            Return vivoCia
        End If
    End Function
    ''' <summary>
    ''' An advance is billed only when both the flag and the amount are positive; then the second
    ''' tab is shown and the total caption changes. AutoSumaFac runs in both cases, after the items
    ''' are built.
    ''' </summary>
    Sub MontaLosItems()
        If (esUnAdelanto > 0) And (NmontoAdelanto > 0) Then
            IncluirAdelanto()
            tab2.SelectTab(1)
            Label37.Text = "Total Adelanto a Facturar"
        Else
            IncluirServicioHotel()
        End If
        AutoSumaFac()
    End Sub
    ''' <summary>
    ''' Rebuilds the 23 grid columns: an image column at index 0 and text columns named by their
    ''' index. Other code reads cells by these indexes (1 room, 13 invoiced, 16 account id, 21
    ''' order, 22 rate), so inserting or reordering columns shifts them.
    ''' </summary>
    Sub IniciarColumnas()
        dbCuentas.Columns.Clear()
        Dim nCol As New DataGridViewImageColumn
        With nCol
            .Name = "1"
            .HeaderText = "."
        End With
        dbCuentas.Columns.Add(nCol)
        dbCuentas.Columns.Add(1, "Nro. Habit")
        dbCuentas.Columns.Add(2, "Tipo")
        dbCuentas.Columns.Add(3, "Categoria")
        dbCuentas.Columns.Add(4, "Estadía")
        dbCuentas.Columns.Add(5, "ID Plan")
        dbCuentas.Columns.Add(6, "Check-IN")
        dbCuentas.Columns.Add(7, "Check-Out")
        dbCuentas.Columns.Add(8, "Noches")
        dbCuentas.Columns.Add(9, "Precio Uni.")
        dbCuentas.Columns.Add(10, "Moneda")
        dbCuentas.Columns.Add(11, IVApais.ToString)
        dbCuentas.Columns.Add(12, "Total Cuenta")
        dbCuentas.Columns.Add(13, "Total Facturado")
        dbCuentas.Columns.Add(14, "Status")
        dbCuentas.Columns.Add(15, "ID Reserva")
        dbCuentas.Columns.Add(16, "ID Cuenta")
        dbCuentas.Columns.Add(17, "Fecha Reserva")
        dbCuentas.Columns.Add(18, "ID Titular")
        dbCuentas.Columns.Add(19, "ID Cliente")
        dbCuentas.Columns.Add(20, "vacio")
        dbCuentas.Columns.Add(21, "Pedido Nro")
        dbCuentas.Columns.Add(22, "Tasa Cambio")


        dbCuentas.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbCuentas.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbCuentas.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Only the image, room, type, category, stay, dates, nights and the two totals stay
        ' visible; the hidden columns still carry values read by code.
        dbCuentas.Columns(5).Visible = False
        dbCuentas.Columns(9).Visible = False
        dbCuentas.Columns(10).Visible = False
        dbCuentas.Columns(11).Visible = False
        dbCuentas.Columns(14).Visible = False
        dbCuentas.Columns(15).Visible = False
        dbCuentas.Columns(16).Visible = False
        dbCuentas.Columns(17).Visible = False
        dbCuentas.Columns(18).Visible = False
        dbCuentas.Columns(19).Visible = False
        dbCuentas.Columns(20).Visible = False
        dbCuentas.Columns(21).Visible = False
        dbCuentas.Columns(22).Visible = False

        dbCuentas.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Appends to dbCuentas every cuentavinc row for one account id, earliest start date first, and
    ''' returns True only if rows were added. A zero id or a failed connection returns False at
    ''' once.
    ''' </summary>
    Private Function LlenarCuentasUnicas(dinu As Integer) As Boolean
        If dinu = 0 Then Return False
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim lAbio As Boolean = False
        ' Row count and restaurant total are saved so the Catch block can undo a partial load.
        ' Example: with 2 rows before the call, if one row is added and then an exception occurs,
        ' rows at index 2 are removed until 2 remain and the total is restored.
        Dim nFilasIni As Integer = dbCuentas.Rows.Count
        Dim nRestIni As Double = nmontoGresturan
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            Dim sWHERE As String = ""
            ' A negative id adds no filter, so every row of the table is read;
            ' PreparaEntornoFacturar passes only positive ids.
            If dinu > 0 Then
                sWHERE = " where cctaid=" & dinu
            End If
            MyCommand.CommandText = "select * from cuentavinc" & sWHERE & " order by cdatestart asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                For n As Integer = 0 To MyData.Rows.Count - 1
                    Dim coinCode As String = DevMonedaSTR(Val(MyData.Rows(n).Item("cmoneydif").ToString))
                    Dim npriceV As Double = MyData.Rows(n).Item("cotromonto").ToString
                    ' The rate always comes from the first row of the result, so all rows of one
                    ' account start from the same stored rate.
                    Dim ncosTC As Double = MyData.Rows(0).Item("ctasacambio").ToString
                    Dim ncis As DateTime = MyData.Rows(n).Item("cdatestart").ToString
                    Dim ncos As DateTime = MyData.Rows(n).Item("cdatefinish").ToString
                    Dim nfres As DateTime = MyData.Rows(n).Item("cdatereserva").ToString
                    Dim ntotalcuenta As Double = MyData.Rows(n).Item("ctotcuenta").ToString
                    Dim nFacturado As Double = MyData.Rows(n).Item("cfacturado").ToString
                    Dim fxDelaCta As Double = MyData.Rows(n).Item("cmontorestaurant").ToString
                    ' Tested on the unconverted amount: a row with nothing invoiced uses the
                    ' form's general rate instead of the stored one, and that rate is what column
                    ' 22 records.
                    If nFacturado = 0 Then
                        ncosTC = lblTasaCambioGeneral.Text
                    End If
                    If lblMonedaFact.Text <> coinCode Then
                        npriceV = My_Formati(PriceInDifMoneyUPS(npriceV, ncosTC), decTot, 0)
                        ntotalcuenta = My_Formati(PriceInDifMoneyUPS(ntotalcuenta, ncosTC), decTot, 0)
                        nFacturado = My_Formati(PriceInDifMoneyUPS(nFacturado, ncosTC), decTot, 0)
                        fxDelaCta = My_Formati(PriceInDifMoneyUPS(fxDelaCta, ncosTC), decTot, 0)
                    End If
                    ' Accumulates the restaurant amount, in invoice currency, across every row and
                    ' every account of the current preparation.
                    nmontoGresturan += fxDelaCta
                    Dim cfor As Integer = Val(MyData.Rows(n).Item("cpedidopago").ToString)
                    ' Cell order must match IniciarColumnas: column 20 receives cfor, 21 the
                    ' cpedidopago order number and 22 the rate actually used.
                    dbCuentas.Rows.Add(
                        Nothing,
                        MyData.Rows(n).Item("ctnrohab").ToString,
                        TiposHabitacionesSTR(Val(MyData.Rows(n).Item("ctipo").ToString)),
                        CategoriasHabitacionesSTR(Val(MyData.Rows(n).Item("ccate").ToString)),
                        EstadiasSTR(Val(MyData.Rows(n).Item("ctwo").ToString)),
                        Val(MyData.Rows(n).Item("cplan").ToString),
                               ncis.ToString("dd/MM/yyyy HH:mm:ss"),
                                      ncos.ToString("dd/MM/yyyy HH:mm:ss"),
                        Val(MyData.Rows(n).Item("cnoches").ToString),
                               npriceV,
                               coinCode,
                               Val(MyData.Rows(n).Item("ctre").ToString),
                                      My_Formati(ntotalcuenta, decTot, 1),
                                      My_Formati(nFacturado, decTot, 1),
                                      StatusCuentaSTR(Val(MyData.Rows(n).Item("cone").ToString)),
                               Val(MyData.Rows(n).Item("cidreserva").ToString),
                               Val(MyData.Rows(n).Item("cctaid").ToString),
                                      nfres.ToString("dd/MM/yyyy HH:mm:ss"),
                               Val(MyData.Rows(n).Item("cidtitular").ToString),
                               Val(MyData.Rows(n).Item("cidcliente").ToString),
                               Val(MyData.Rows(n).Item("cfor").ToString),
                               cfor,
                               ncosTC)
                    ' The status code in cone picks the icon; any code other than 1, 2 or 3 shows
                    ' the error image.
                    Select Case Val(MyData.Rows(n).Item("cone").ToString)
                        Case 1
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(0).Value = My.Resources.house_link
                        Case 2
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(0).Value = My.Resources.house
                        Case 3
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(0).Value = My.Resources.flag_green
                        Case Else
                            dbCuentas.Rows(dbCuentas.RowCount - 1).Cells(0).Value = My.Resources._error
                    End Select


                    dbCuentas.Rows(dbCuentas.RowCount - 1).Height = 40
                Next
                ' Set only when the query returned rows, so an account with no rows returns False
                ' without raising an error.
                lAbio = True
            End If
            CN_Close(CoN)
            Return lAbio
        Catch ex As Exception
            CN_Close(CoN)
            While dbCuentas.Rows.Count > nFilasIni
                dbCuentas.Rows.RemoveAt(nFilasIni)
            End While
            nmontoGresturan = nRestIni
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Routes through the menu item so both exit controls share the same close path.
    ''' </summary>
    Private Sub cmdexit_Click(sender As System.Object, e As System.EventArgs) Handles cmdexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Facturador_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Resets the three labels to 0 before new reservation data is loaded.
    ''' </summary>
    Sub LimpiarDatosAqui()
        lblprd.Text = 0
        LblDesc1.Text = 0
        Lblpvpdesc1.Text = 0
    End Sub
End Class
