' Code-behind for the payments form: on load it styles the header, picks the working currency, and
' sets the date, guide, remote and IGTF controls. It then fills the waiter list and shows the
' order's open payments in the DbPagos grid, one row per record with an icon and an optional
' synthetic balance-in-favour row, and sums them. CargarPagosMaked and LlenarMesoneros share the
' module-level CoN, MyCommand, MyAdapter and MyData objects. Each replaces MyData and closes the
' connection, so they must run one after the other, as Load does.
Imports System.Data.Odbc
Imports System.Data.DataRow
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' Passes this form's DbPagos grid to the shared configuration routine, which sets up the
    ''' columns that CargarPagosMaked fills by position.
    ''' </summary>
    Public Function ConfiguraGridPagos() As Boolean
        Return ModMain.ConfiguraGridPagos(DbPagos)
    End Function

    ''' <summary>
    ''' Rebuilds DbPagos from the ispagos records of one order and document type whose sstatuspayme
    ''' is 0. Because of that filter, the status cell (position 16) of every loaded row is False.
    ''' </summary>
    Private Sub CargarPagosMaked(idpedido As Integer, stipoDocumento As Byte)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        Dim i As Integer
        With MyCommand
            .Connection = CoN
            ' The order id and document type are concatenated straight into the SQL text.
            .CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento & " and sstatuspayme=0"
        End With
        MyAdapter.SelectCommand = MyCommand
        Dim DEBEHABE As String
        Dim OFimage As String
        Dim DEfimage As String
        Dim nombPagMet As String
        Dim MonedaNombre As String

        Dim smontoa As Double
        Dim smontob As Double
        Dim stcambio As Double
        Dim ideMonmeta As Byte
        Dim sidrelacion As Byte
        Dim sidcomplent As Integer
        Dim sref As String
        Dim stipopago As Byte
        Dim sphoneAcre As String
        Dim stamp As String
        Dim sdatepayme As String
        Dim sdatepay As String
        Dim contador As Byte
        Try
            MyAdapter.Fill(MyData)

            ' Each icon is detached from its cell before being disposed, so the grid never paints
            ' a disposed image. Disposing them here also frees their GDI resources before the rows
            ' are cleared.
            For Each oldRow As DataGridViewRow In DbPagos.Rows
                Dim oldImg As Image = TryCast(oldRow.Cells(0).Value, Image)
                oldRow.Cells(0).Value = Nothing
                If oldImg IsNot Nothing Then oldImg.Dispose()
            Next
            DbPagos.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    ' Val returns a Double, which is narrowed here into a Byte. A value above 255
                    ' raises an exception that the outer Catch absorbs, so later records are not
                    ' shown while rows already added stay.
                    ideMonmeta = Val(MyData.Rows(i).Item("sidvinccpay").ToString)
                    nombPagMet = MyData.Rows(i).Item("sdeta").ToString
                    MonedaNombre = DevMonedaSTR(MyData.Rows(i).Item("smoneda").ToString)
                    smontoa = MyData.Rows(i).Item("smontoa").ToString
                    smontob = MyData.Rows(i).Item("smontob").ToString
                    stcambio = MyData.Rows(i).Item("stcambio").ToString
                    sidrelacion = Val(MyData.Rows(i).Item("sidrelation").ToString)
                    sidcomplent = Val(MyData.Rows(i).Item("sidcomplent").ToString)
                    sref = MyData.Rows(i).Item("sref").ToString
                    stipopago = MyData.Rows(i).Item("stipopago").ToString
                    sdatepayme = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("sdatepayme").ToString)
                    stamp = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("stime_reg").ToString)
                    sdatepay = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("sdatepay").ToString)
                    contador = Val(MyData.Rows(i).Item("scontar").ToString)
                    DEBEHABE = MyData.Rows(i).Item("sdebehaber").ToString

                    ' CBool accepts "True"/"False" or numeric text, so a stored 1 becomes True.
                    ' For such a debit row both amounts get a leading minus, e.g. smontob 12.5
                    ' displays as "-" followed by My_Formati(12.5).
                    Dim SINO As Boolean = CBool(DEBEHABE)
                    Dim signo As String = ""
                    If SINO = True Then signo = "-"
                    sphoneAcre = MyData.Rows(i).Item("sphone").ToString
                    ' The 27 values map by position to the grid columns set up by
                    ' ConfiguraGridPagos. These run from the image and method name, through the
                    ' amounts, reference, ids and dates, to sidcomplent and sidrelacion at the
                    ' end.
                    DbPagos.Rows.Add(New Object() {Nothing, nombPagMet, MonedaNombre, signo & My_Formati(smontob, decTot, 1), signo & My_Formati(smontoa, decTot, 1), sref, ideMonmeta, Val(MyData.Rows(i).Item("sidpayme").ToString), Val(MyData.Rows(i).Item("sidped").ToString), DevCategoriaMedioPagoSTR(stipopago), My_Formati(stcambio, decTot, 1), sdatepayme, stamp, Val(MyData.Rows(i).Item("sidbank").ToString), SINO, CBool(MyData.Rows(i).Item("sstatuspayme").ToString), CBool(MyData.Rows(i).Item("sambito").ToString), sdatepay, Val(MyData.Rows(i).Item("sidbankget").ToString), sphoneAcre, MyData.Rows(i).Item("sdetb").ToString, contador, Val(MyData.Rows(i).Item("sfree").ToString), CBool(MyData.Rows(i).Item("sinborrable").ToString), Val(MyData.Rows(i).Item("stipodoc").ToString), sidcomplent, sidrelacion})

                    DbPagos.Rows(DbPagos.RowCount - 1).Height = 60

                    ' The icon is chosen by the payment-method link id, e.g. id 3 looks for
                    ' ppayp3.png under the company's Servicios folder. The default picture is used
                    ' when that file does not exist.
                    OFimage = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & ideMonmeta & ".png"
                    DEfimage = RutaLocal.ToString & "Others\xidefault.png"
                    Try
                        If My.Computer.FileSystem.FileExists(OFimage) = False Then
                            OFimage = DEfimage
                        End If
                        ' The picture is copied so the file is closed at once. If the
                        ' image can't be read, the cell is left blank so the rest still loads.
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = CargarImagenSinBloqueo(OFimage)
                    Catch ex As Exception
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
                    End Try

                Next

            End If

            ' The synthetic balance row is appended only after every real record has been added.
            ' An exception anywhere above skips it, because the Catch only closes the connection.
            CN_Close(CoN)
            If LblLineaSaldoaFavor.Text <> "" Then
                CargarLineadeSaldoaFavor_PagoFalso()
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a "Cambio Saldo a Favor" row built from the pipe-separated text in
    ''' LblLineaSaldoaFavor. That text needs at least five fields: index 2 gives both displayed
    ''' amounts and index 4 the exchange rate. With fewer fields the indexing throws. The result is
    ''' always False, since respo is never assigned.
    ''' </summary>
    Friend Function CargarLineadeSaldoaFavor_PagoFalso() As Boolean
        Dim respo As Boolean
        Dim Data() As String = LblLineaSaldoaFavor.Text.Split("|"c)
        Dim LeMetodo As Byte = Val(Data(1))
        Dim LeTodo1 As Double = Data(2)
        Dim LeTodo2 As Double = Data(3)
        Dim LeTodo3 As Double = Data(4)
        Dim stipopago As Byte = 0
        Dim nombPagMet As String = "Cambio Saldo a Favor"
        Dim SINO As Boolean = True
        Dim signo As String = "-"
        Dim contadorMeto As Byte = 5
        ' Only 25 values are supplied here, two fewer than in CargarPagosMaked, so the last two
        ' cells are not set. The row is always marked as a debit, with its dates taken from the
        ' main form's cash date and time labels.
        DbPagos.Rows.Add(New Object() {Nothing, nombPagMet, Mone.ToString, signo & My_Formati(LeTodo1, decTot, 1), signo & My_Formati(LeTodo1, decTot, 1), 1083, 0, 0, Val(LblPedidoE.Tag), DevCategoriaMedioPagoSTR(contadorMeto), My_Formati(LeTodo3, decTot, 1), Main.lblfecaja.Text, Main.LblHora.Text, 0, SINO, False, False, Main.lblfecaja.Text, 0, "", Main.lblfecaja.Text, 0, 0, False, 0})
        DbPagos.Rows(DbPagos.RowCount - 1).Height = 60
        Dim OFimage As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & 0 & ".png"
        Dim DEfimage As String = RutaLocal.ToString & "Others\xidefault.png"
        Try
            If My.Computer.FileSystem.FileExists(OFimage) = False Then
                OFimage = DEfimage
            End If
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = CargarImagenSinBloqueo(OFimage)
        Catch ex As Exception
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
        End Try
        Return respo
    End Function

    ''' <summary>
    ''' The order matters here. The currency is set before it is shown, the waiter combo is filled
    ''' before any client lookup, and the grid is configured before CargarPagosMaked loads it,
    ''' followed by SumaPagos. LblLineaSaldoaFavor is cleared first, so this initial load never adds
    ''' the balance row.
    ''' </summary>
    Private Sub Pagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tbltop.BackColor = MyColorDordaBex
        tbltitle.BackColor = MyColorDordaBex
        lblpgo.BackColor = MyColorDordaBex
        Label33.Text = MesoneroName.ToString
        LocalConfOpen()
        lblpgo.Text = ""
        BtnDescuento.Text = "Descuento"
        If YesCupon = True Then BtnDescuento.Text = "Cupon/Dctos"

        ' When lblllamada is 1 the invoicing form's totals are recomputed and LaTipoMone keeps its
        ' current value. Otherwise the sales form's menu decides it, and currency B wins if both
        ' items are checked.
        If Val(lblllamada.Text) = 1 Then
            Facturador.AutoSumaFac()
        Else
            If ventas.EnMonedaAToolStripMenuItem.Checked Then LaTipoMone = 1
            If ventas.EnMonedaBToolStripMenuItem.Checked Then LaTipoMone = 2
        End If

        lblmonedaNTE.Text = DevMonedaSTR(LaTipoMone)
        lblfechae.Text = Main.lblfecaja.Text
        lblfechavence.Text = Main.lblfecaja.Text
        LblLineaSaldoaFavor.Text = ""
        If GuiaObli = True Then
            chkguia.Visible = True
            chkguia.Checked = True
        Else
            chkguia.Visible = False
        End If

        If lremotaBool = True Then
            chkremota.Visible = True
            chkremota.Checked = True
        Else
            chkremota.Visible = False

        End If
        PnlIGTF.Visible = False
        ' The IGTF panel is shown only for this one country code.
        If MyCodeCountry = 862 Then PnlIGTF.Visible = True
        ReevaluarCosasdeVendedores()
        If Val(lblidcl.Text) > 0 Then LocalCliente(lblidcl.Text, 0)
        ConfiguraGridPagos()
        CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        SumaPagos()
        MetodoPrincipalToolStripMenuItem.Checked = True
        MetodoSecundarioToolStripMenuItem.Checked = False

        MetodoSecundarioToolStripMenuItem.Enabled = False
        If ImpFactAlternative.ToString <> "" Then MetodoSecundarioToolStripMenuItem.Enabled = True

    End Sub
    ''' <summary>
    ''' Sets how the waiter combo can be used. It is disabled when LovenDen is off, and free when
    ''' waiters are not mandatory. When they are mandatory, it is locked to the sales form's current
    ''' waiter if that form names one and the form was not opened with lblllamada set to 1.
    ''' </summary>
    Public Sub ReevaluarCosasdeVendedores()
        If LovenDen = True Then
            LlenarMesoneros()
            If ObligaMes = True Then
                'AQUI NECESITAMOS ANALIZZAR AL MESONERO DE LA ESTACION
                Dim NecesitaResto = False
                If Val(lblllamada.Text) = 1 Then
                    NecesitaResto = False
                Else
                    If ventas.LblMesname.Text <> "" Then NecesitaResto = True
                End If

                If NecesitaResto = True Then
                    cmbvende.Enabled = False
                    cmbvende.Text = ventas.LblMesname.Text
                Else
                    cmbvende.Enabled = True
                End If

            Else
                cmbvende.Enabled = True
            End If
        Else
            cmbvende.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Reloads cmbvende with "vid-vnombre" entries from the mesoneros table, e.g. "4-Ana". An empty
    ''' table leaves the combo empty, while a query failure leaves the previous items untouched.
    ''' </summary>
    Private Sub LlenarMesoneros()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        Dim i As Integer
        With MyCommand
            .Connection = CoN
            .CommandText = "select vid, vnombre from mesoneros;"
        End With
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                cmbvende.Items.Clear()
                Exit Sub
            End If
            cmbvende.Items.Clear()
            For i = 0 To MyData.Rows.Count - 1
                cmbvende.Items.Add(MyData.Rows(i).Item("vid").ToString & "-" & MyData.Rows(i).Item("vnombre").ToString)
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

End Class
