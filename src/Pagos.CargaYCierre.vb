' Loads, sets up and closes the payment form. Totals are copied from whichever form opened it:
' AdminProceso when lblllamada reads 1, ventas otherwise. On load it also sets up controls for the
' company's country, loads the waiter list from the database and pre-fills client data, either
' from a pipe-delimited string in Me.Tag or from the client fields. FocoDireccion carries one
' decision from Load to Shown. Closing clears the IGTF amount on the calling form when one was
' charged, then saves the local configuration.
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Set in Load when a tax ID and name were typed but no client ID exists. Shown reads it once,
    ''' focuses the address box and resets it to False.
    ''' </summary>
    Private FocoDireccion As Boolean = False

    ''' <summary>
    ''' Totals must be copied by IClonInf before SumaPagos runs further down. The country block also
    ''' relies on lblrper, which IClonInf fills, for the else-branch button text.
    ''' </summary>
    Private Sub Pagos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblpgo.BackColor = MyColorDordaBex
        Label24.BackColor = MyColorDordaBex


        LocalConfOpen()

        lblinforma.BackColor = MyColorDordaBex
        Label40.Text = "Total Pagado " & Mone.ToString
        lbldetcambio.Text = "Total Cambio " & Mone.ToString
        Label6.Text = Mone.ToString
        If PermiteNTE = True Then
            mnuntesi.Visible = True
        End If
        btndescuento.Text = "Descuentos (%)"
        If YesCupon = True Then btndescuento.Text = "Cupon/Descuento (%)"


        ' Both menu items are tested in turn, so B wins if both are checked. If neither is
        ' checked, LaTipoMone keeps whatever value it already had.
        If ventas.EnMonedaAToolStripMenuItem.Checked = True Then
            LaTipoMone = 1
        End If
        If ventas.EnMonedaBToolStripMenuItem.Checked = True Then
            LaTipoMone = 2
        End If
        lblmonedaNTE.Text = DevMonedaSTR(LaTipoMone)

        IClonInf()
        ClearPagos()
        ClearParametros()

        Label18.Text = Mone.ToString()
        lblfechae.Text = Main.lblfecaja.Text
        lblfechavence.Text = Main.lblfecaja.Text
        lblinforma.Text = ""
        lblstatus.Text = ""


        LblPedidoNro.Text = 0


        ' The control-number combo is enabled only when exigecontrolN is True and Pfiscal is
        ' False.
        If exigecontrolN = True And Pfiscal = False Then
            cmbcontrol.Enabled = True
        Else
            cmbcontrol.Enabled = False
        End If

        ' An empty lblllamada gives Val = 0, so a call from ventas takes its table name. With
        ' ObligaMes set and a table name present, the waiter combo is locked to that name; in
        ' every other case it stays editable and is filled from the database.
        If LovenDen = True Then
            Dim PasarMesa As String = ""
            If Val(lblllamada.Text) = 0.0# Then
                PasarMesa = ventas.lblmesname.Text
            End If

            If ObligaMes = True Then
                If PasarMesa <> "" Then
                    cmbvende.Enabled = False
                    cmbvende.Text = PasarMesa
                Else
                    cmbvende.Enabled = True
                    LlenarMesoneros()
                End If
            Else
                cmbvende.Enabled = True
                LlenarMesoneros()
            End If
        Else
            cmbvende.Enabled = False
        End If


        cmbjuridica.Enabled = True
        cmbjuridica.Items.Clear()
        cmbjuridica.Items.Add("Persona Natural")
        cmbjuridica.Items.Add("Persona Jurídica")
        cmbjuridica.Text = "Persona Natural"


        cmbidentifica.Enabled = False
        cmbidentifica.Items.Clear()
        cmbidentifica.Text = ""
        cmbcontribuye.Enabled = False
        cmbcontribuye.Items.Clear()
        cmbcontribuye.Text = ""


        ' Numeric country codes as commented: 170 COL, 32 AR, 218 ECU, 862 VE. Any other code
        ' disables the service button and labels it with the copied service percentage.
        If MyCodeCountry = 170 Then 'COL
            btnmoredata.Enabled = True
            cmbidentifica.Enabled = True
            Dim cl As New COL_Datas
            cl.Listar_Identificacion(cmbidentifica)

            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbcontribuye.Text = "Simplificado"

            btnservicio.Enabled = True
            btnservicio.Text = "% Servicio"

            If UsingDigInvoice = True Then
                tladjuntar.Enabled = True
            End If
        ElseIf MyCodeCountry = 32 Then 'AR
            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("I = Responsable Inscripto")
            cmbcontribuye.Items.Add("N = No Responsable")
            cmbcontribuye.Items.Add("M = Monotributista")
            cmbcontribuye.Items.Add("E = Exento")
            cmbcontribuye.Items.Add("F = Consumidor Final")
            cmbcontribuye.Items.Add("T = Monotributista Social")
            cmbcontribuye.Items.Add("P = Monotributo Trabajador Independiente Promovido")
            cmbcontribuye.Items.Add("U = No Categorizado")

            ' For AR the identification combo stays disabled and holds only IDpais.
            cmbidentifica.Items.Add(IDpais.ToString())
            cmbidentifica.Text = IDpais.ToString

        ElseIf MyCodeCountry = 218 Then 'ECU
            btnmoredata.Enabled = True
            cmbidentifica.Enabled = True
            Dim ch As New Datas_ECU
            ch.Listar_Identificacion(cmbidentifica)

            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbcontribuye.Text = "Simplificado"

            btnservicio.Enabled = True
            btnservicio.Text = "% Servicio"

            If UsingDigInvoice = True Then
                tladjuntar.Enabled = True
            End If

        ElseIf MyCodeCountry = 862 Then 'VE
            cmbidentifica.Enabled = True
            cmbidentifica.Items.Add(IDpais.ToString())
            cmbidentifica.Items.Add("Cédula")
            cmbidentifica.Items.Add("Pasaporte")
            cmbidentifica.Text = IDpais.ToString
            ' The IGTF panel and its calculate checkbox are shown only for VE.
            PnlIGTF.Visible = True
            chkcalcularigt.Visible = True
        Else
            btnservicio.Enabled = False
            btnservicio.Text = lblrper.Text & " % Servicio"

            cmbidentifica.Enabled = False
            cmbidentifica.Items.Add(IDpais.ToString())
            cmbidentifica.Text = IDpais.ToString

        End If


        SumaPagos()

        ' A non-empty Tag is treated as a pipe-delimited client record. ICargarCliente ignores it
        ' when it is shorter than 5 characters.
        If Me.Tag <> "" Then
            ICargarCliente(Me.Tag)
        End If

        ' A positive client ID means a lookup by ID. Otherwise, typed tax ID and name seed the
        ' search box, unlock the client fields and send focus to the address once the form is
        ' shown. With no usable data, the client fields stay locked.
        If Val(lblidcl.Text) > 0 Then
            BuscarClienteAqui(lblidcl.Text, 0)
        Else


            If txtrifcaja.Text <> "" And txtnombrecaja.Text <> "" Then
                TxtSearch.Text = txtrifcaja.Text
                LockClientesAqui(False)
                FocoDireccion = True
            Else
                LockClientesAqui(True)
            End If

        End If


        FuncionesEspecialesByCountry()
        RellenarBotonesText()
        CargarProfilePagos(LosMediosCobros.ToString)

        ' SienlaceVpos is only ever set to 1 here and is left unchanged when ModVpos is 0 or less.
        If ModVpos > 0 Then
            SienlaceVpos = 1
        End If


        ' The "1c" tag on lblpayprev disables the whole payment-methods tab control.
        If lblpayprev.Tag = "1c" Then
            tabformasp.Enabled = False
        End If

        ' Falls back to the base currency when IClonInf left the tag empty, for example when
        ' ventas.lblmoneda is blank.
        If Label4.Tag = "" Then
            Label4.Tag = Mone.ToString()
        End If
    End Sub

    ''' <summary>
    ''' When an IGTF amount was charged, it is zeroed on the caller and the caller recomputes its
    ''' totals. AdminProceso is used when lblllamada is 1, ventas otherwise.
    ''' </summary>
    Private Sub Pagos_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If lbltotigtf.Text <> 0.0# Then
            If Val(lblllamada.Text) = 1 Then
                AdminProceso.lbligtf.Text = 0
                AdminProceso.SumarCuentas()
            Else
                ventas.lbligtf.Text = 0
                ventas.AutosumaFac()
            End If
        End If

        ' The typed client fields are cleared so they do not carry into the next payment.
        ' LocalConfSave runs after that.
        txtrifcaja.Text = Nothing
        txtnombrecaja.Text = Nothing
        txtdircaja.Text = Nothing
        txttelcaja.Text = Nothing


        LocalConfSave()

    End Sub


    ''' <summary>
    ''' Focus can only be set once the form is visible, so the decision made in Load is applied
    ''' here.
    ''' </summary>
    Private Sub Pagos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If FocoDireccion Then
            FocoDireccion = False
            txtdircaja.Focus()
        Else
            btncash.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Field layout: 0 name, 1 tax ID or search key, 2 address, 6 phone. Appending seven pipes
    ''' guarantees at least indexes 0 to 7. For example, "Name|J123" becomes "Name|J123|||||||",
    ''' which splits into 9 elements, so parse(6) is "" instead of throwing.
    ''' </summary>
    Private Sub ICargarCliente(ByVal lacadena As String)
        If lacadena.Length < 5 Then
            Return
        End If
        Dim parse() As String = Split(lacadena & "|||||||", "|")
        LimpiarDatosClientes()
        Try
            TxtSearch.Text = parse(1)

            If parse(1) <> "" Then
                lblinforma.Text = "Buscando (" & Microsoft.VisualBasic.Left(TxtSearch.Text, 10) & " ...)"



                ' The string's fields are copied into the client boxes only when BuscarClienteAqui
                ' in mode 1 returns False. Any exception in this block is swallowed, leaving the
                ' cleared fields as they are.
                Dim tr1 As Boolean = BuscarClienteAqui(TxtSearch.Text, 1)
                If tr1 = False Then
                    txtrifcaja.Text = parse(1)
                    txtnombrecaja.Text = parse(0)
                    txtdircaja.Text = parse(2)
                    txttelcaja.Text = parse(6)
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' If the connection fails, the method returns early and the combo keeps its previous items. It
    ''' uses the shared MyData, MyCommand and MyAdapter objects, and CoN is closed on the empty,
    ''' filled and exception paths. Items look like "3-Name", with id and name joined by a hyphen.
    ''' </summary>
    Private Sub LlenarMesoneros()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select vid, vnombre from mesoneros;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                cmbvende.Items.Clear()
            Else
                Dim r1 As Integer
                cmbvende.Items.Clear()
                For r1 = 0 To MyData.Rows.Count - 1
                    cmbvende.Items.Add(MyData.Rows(r1).Item("vid").ToString() & "-" & MyData.Rows(r1).Item("vnombre").ToString())
                Next
                CN_Close(CoN)
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub


    ''' <summary>
    ''' This button and the two below only trigger the matching menu item, so each action runs the
    ''' same handler whichever control is used.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FacturarToolStripMenuItem.PerformClick()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SeleccionarClienteToolStripMenuItem.PerformClick()
    End Sub


    ''' <summary>
    ''' Sets the option text on listaClientes before showing it and focusing its search box.
    ''' </summary>
    Private Sub SeleccionarClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarClienteToolStripMenuItem.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Pagos"
        listaClientes.Show()
        listaClientes.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Copies totals as display text from AdminProceso when lblllamada is 1, otherwise from ventas.
    ''' The final total is the sale total plus the cash advance plus the tip; for example 100 + 20 +
    ''' 5 gives 125, formatted with decTot decimals.
    ''' </summary>
    Public Sub IClonInf()
        If Val(lblllamada.Text) = 1 Then
            lbltotalreal.Text = AdminProceso.lblpvptotal.Text

            lblsub.Text = My_Formati(AdminProceso.lblsub.Text, decTot, 1)
            lblb1.Text = CDbl(AdminProceso.lblb1.Text)
            lblb2.Text = CDbl(AdminProceso.lblb2.Text)
            lblb3.Text = CDbl(AdminProceso.lblb3.Text)
            lblb4.Text = CDbl(AdminProceso.lblb4.Text)
            lblb5.Text = CDbl(AdminProceso.lblb5.Text)
            lblexento.Text = CDbl(AdminProceso.lblexento.Text)
            lbli1.Text = CDbl(AdminProceso.lbli1.Text)
            lbli2.Text = CDbl(AdminProceso.lbli2.Text)
            lbli3.Text = CDbl(AdminProceso.lbli3.Text)

            lbliva4.Text = My_Formati(AdminProceso.lbli4.Text, decTot, 0)
            lblprd.Text = AdminProceso.lblprd.Text
            lbldesc1.Text = AdminProceso.Lblpvpdesc1.Text

            ' In this branch lblpiva is changed only for non-contributors; otherwise it keeps its
            ' earlier value.
            If IsContribuyente = False Then
                Label2.Text = IVApais.ToString & " Exonerado"
                lblpiva.Text = 0
            Else
                Label2.Text = IVApais.ToString & " %"
            End If
            Label4.Tag = Mone.ToString()
            lbliva.Text = My_Formati(AdminProceso.lbli1.Text, decTot, 1)
            Label8.Text = OtrImpuesto.ToString & " %"
            lblotriva.Text = Format(CDbl(Iva4), "0.00")

            lblavanceef.Text = My_Formati(AdminProceso.lblretiroefec.Text, decTot, 1)
            ' Only the AdminProceso branch copies the IGTF amount; the ventas branch leaves
            ' lbltotigtf untouched.
            lbltotigtf.Text = My_Formati(AdminProceso.lbligtf.Text, decTot, 1)

            lblfinal.Text = My_Formati(CDbl(lbltotalreal.Text) + CDbl(lblavanceef.Text) + CDbl(LblPropinaMain.Text), decTot, 1)
        Else
            lbltotalreal.Text = ventas.lbltotalVenta.Text

            lblsub.Text = My_Formati(ventas.lblsubTotal.Text, decTot, 1)
            lblb1.Text = CDbl(ventas.lblb1.Text)
            lblb2.Text = CDbl(ventas.lblb2.Text)
            lblb3.Text = CDbl(ventas.lblb3.Text)
            lblb4.Text = CDbl(ventas.lblb4.Text)
            lblb5.Text = CDbl(ventas.lblb5.Text)
            lblexento.Text = CDbl(ventas.lblexento.Text)
            lbli1.Text = CDbl(ventas.lbli1.Text)
            lbli2.Text = CDbl(ventas.lbli2.Text)
            lbli3.Text = CDbl(ventas.lbli3.Text)

            lbliva4.Text = CDbl(ventas.lbliva4.Text)
            lblprd.Text = ventas.Lblprd.Text
            lbldesc1.Text = ventas.LblDesc1.Text


            ' The service percentage and surcharge are copied only in the ventas branch.
            lblrper.Text = My_Formati(ventas.lblporser.Text, decTot, 1)
            lblrecar.Text = My_Formati(ventas.lblserv1.Text, decTot, 1)

            If IsContribuyente = False Then
                Label2.Text = IVApais.ToString & " Exonerado"
                lblpiva.Text = 0
            Else
                Label2.Text = IVApais.ToString & " %"

                ' A non-numeric tag is replaced with 0 on ventas itself, so My_Formati always
                ' receives a number.
                If IsNumeric(ventas.lbldescribeiva.Tag) = False Then
                    ventas.lbldescribeiva.Tag = 0
                End If

                lblpiva.Text = My_Formati(ventas.lbldescribeiva.Tag, decTot, 1)

            End If

            lbliva.Text = My_Formati(ventas.LblTotalImpuestos.Text, decTot, 1)
            Label8.Text = OtrImpuesto.ToString & " %"
            lblotriva.Text = Format(CDbl(Iva4), "0.00")

            ' This overwrites the lbliva4 value set earlier in this branch with ventas.lblotroimp.
            lbliva4.Text = My_Formati(ventas.lblotroimp.Text, decTot, 0)

            lblavanceef.Text = My_Formati(ventas.lblretiroefec.Text, decTot, 1)

            ' The currency tag comes from ventas here, but from Mone in the AdminProceso branch.
            Label4.Tag = ventas.lblmoneda.Text
            lblfinal.Text = My_Formati(CDbl(ventas.lbltotalVenta.Text) + CDbl(lblavanceef.Text) + CDbl(LblPropinaMain.Text), decTot, 1)
        End If
    End Sub


    ''' <summary>
    ''' The invoice menu item runs FacturarLegal with argument 0; Button1 reaches it through
    ''' PerformClick.
    ''' </summary>
    Private Sub FacturarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturarToolStripMenuItem.Click
        FacturarLegal(0)
    End Sub

End Class
