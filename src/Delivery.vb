''' <summary>
''' Form that collects the customer and delivery details (name, tax id, address, phone, courier) for
''' the sale open in ventas, and hands them back to it. Fields are filled from a database lookup, by
''' tax id or by customer id, or from the values passed to Hacer. Hacer also picks the mode through
''' btnOk's caption: "Aceptar", "Definir" or "Despachado". Clicking OK copies the fields into
''' ventas' customer labels through RellenarClienteDatos and closes the form. In "Despachado" mode
''' it asks for confirmation instead, locks the inputs and calls ventas.ConfirmarDespacho. Printing
''' sends the same fields, with ventas' grid and total, to a fiscal printer or a pre-invoice
''' printer.
''' </summary>
Public Class Delivery
    Private Sub Deliver_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblcc.Text = IDpais.ToString
        Label113.BackColor = MyColorDordaBex
        ' lblfecha is used later as the date field of the printed delivery header.
        lblfecha.Text = Main.lblfecaja.Text
    End Sub

    Private Sub Delivery_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtrif.Focus()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The option caption is set before the list is shown, so the list opens labelled for
        ' adding its results to this delivery.
        listaClientes.chkopcion.Text = "Agregar Resultados a Delivery"
        listaClientes.TextBox1.Focus()
        listaClientes.Show()
    End Sub

    ''' <summary>
    ''' With a stored id above 0, ventas loads the registered customer itself through LocalCliente.
    ''' Otherwise the typed fields are copied into ventas' labels, the email is cleared and
    ''' LblLimitarPrecio is set to 0. Val of an empty label is 0, so no id also takes the manual
    ''' branch.
    ''' </summary>
    Public Sub RellenarClienteDatos()
        If Val(LblIdCl.Text) > 0 Then
            ventas.LblIdCl.Text = Val(LblIdCl.Text)
            ventas.LocalCliente(LblIdCl.Text, 1)
        Else
            ventas.LblIdCl.Text = "0"
            ventas.LblRifCL.Text = txtrif.Text
            ventas.LblNombreCL.Text = txtcliente.Text
            ventas.lblncliente.Text = txtcliente.Text
            ventas.LblDirCL.Text = txtdir.Text
            ventas.LblTelCL.Text = txttel.Text
            ventas.LblEmailCL.Text = ""
            ventas.LblLimitarPrecio.Text = 0
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If Me.btnOk.Text = "Aceptar" Then
            If Me.txtcliente.Text = "" Then
                MsgBox("¡No ha seleccionado ningún Cliente!", MsgBoxStyle.Exclamation, "Cliente a despachar")
                Exit Sub
            End If
            If Me.txtdir.Text = "" Then
                MsgBox("¡No ha especificado nínguna dirección de despacho!", MsgBoxStyle.Exclamation, "Dirección a despachar")
                Exit Sub
            End If
            Dim telefonin, direcctu As String
            Dim esnew As Int16 = 0
            telefonin = Me.txttel.Text
            direcctu = Me.txtdir.Text
            Me.RellenarClienteDatos()
            ' RellenarClienteDatos may have loaded the stored phone and address into ventas.
            ' Copying the typed values back afterwards makes edits made on this form win.
            If telefonin <> ventas.LblTelCL.Text Then ventas.LblTelCL.Text = telefonin
            If direcctu <> ventas.LblDirCL.Text Then ventas.LblDirCL.Text = direcctu
            ventas.LblDespachador.Text = Me.txtdespachador.Text
            ' Only a new delivery, and only while ventas is not open yet, closes with OK: its
            ' caller then opens ventas for it.
            If Me.lblestatus.Text = "Nuevo" Then esnew = 1
            If esnew = 1 Then If Not FormIsOpenYet("ventas") Then Me.DialogResult = DialogResult.OK : Exit Sub
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        ' "Definir" mode (Alom 2) hides the address, phone and courier fields, so only the name is
        ' required.
        If Me.btnOk.Text = "Definir" Then
            If Me.txtcliente.Text = "" Then
                MsgBox("¡No ha especificado ningún nombre de Cliente!", MsgBoxStyle.Exclamation, "Falta el Nombre")
                Exit Sub
            End If
            Dim telefonin, direcctu As String
            telefonin = Me.txttel.Text
            direcctu = Me.txtdir.Text
            Me.RellenarClienteDatos()
            If telefonin <> ventas.LblTelCL.Text Then ventas.LblTelCL.Text = telefonin
            If direcctu <> ventas.LblDirCL.Text Then ventas.LblDirCL.Text = direcctu
            ventas.LblDespachador.Text = Me.txtdespachador.Text
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If

        ' Any other caption, such as "Despachado" set by Hacer for Alom 1, leads to confirming the
        ' dispatch. MsgBox's result is held as Int16 and compared with MsgBoxResult.No.
        Dim ansby As Int16 = MsgBox("¿Seguro que desea confirmar el despacho?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmación de Despacho")
        If ansby = MsgBoxResult.No Then Exit Sub
        Button3.Enabled = False
        txtrif.Enabled = False
        txtcliente.Enabled = False
        txtdir.Enabled = False
        txtdespachador.Enabled = False
        Me.btnOk.Text = "Despachado"
        ventas.ConfirmarDespacho()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Registered customers (idcliente &gt; 0) are looked up by cid, with op False. Otherwise the
    ''' passed name, tax id, address and phone are shown as they are. Alom selects the mode: 2 is a
    ''' temporary customer, 1 is a dispatched and locked delivery, and any other value is a normal
    ''' accept.
    ''' </summary>
    Friend Function Hacer(Alom As Int16, idcliente As Integer, ncliente As String, nrifcliente As String, ndorcliente As String, ntelcliente As String, Ndespacho As String) As Boolean
        LblIdCl.Text = idcliente
        If idcliente > 0 Then
            BusqueLocalClientes(idcliente, False)
        Else
            txtcliente.Text = ncliente
            txtrif.Text = nrifcliente
            txtdir.Text = ndorcliente
            txttel.Text = ntelcliente
        End If
        lblestatus.Text = "En Proceso"
        btnprint.Enabled = True

        ' The caller's phone and address override whatever the lookup loaded. For example, if the
        ' lookup finds phone "555" but ntelcliente is "", txttel becomes "".
        If ntelcliente <> txttel.Text Then txttel.Text = ntelcliente
        If ndorcliente <> txtdir.Text Then txtdir.Text = ndorcliente
        txtdespachador.Text = Ndespacho

        If Alom = 2 Then
            Me.Text = "Definir cliente temporal"
            Me.Label113.Text = "Escriba el Nombre y Pulse Definir"
            txtdir.Visible = False
            txtdespachador.Visible = False
            txttel.Visible = False
            ' The buttons move up to where txtdir was and the form shrinks to 475x200, so the
            ' hidden rows leave no gap.
            btnOk.Top = txtdir.Top
            btncancel.Top = txtdir.Top
            Me.Height = 200 : Me.Width = 475
            Label2.Text = ""
            btnprint.Enabled = False
            btnOk.Text = "Definir"
        ElseIf Alom = 1 Then
            Button3.Enabled = False
            txtrif.Enabled = False
            txtcliente.Enabled = False
            txtdir.Enabled = False
            txttel.Enabled = False
            txtdespachador.Enabled = False
            Me.lblestatus.Text = "Despachado y Bloqueado"
            Me.btnOk.Text = "Despachado"
        Else
            Me.btnOk.Text = "Aceptar"
        End If
    End Function

    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        ' Enter runs a tax-id search when the box is not empty, then moves focus to the name
        ' whether or not a customer matched.
        If e.KeyChar = Chr(13) Then
            If txtrif.Text <> "" Then BusqueLocalClientes(txtrif.Text, True)
            txtcliente.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The search key is trimmed and stripped of dots and dashes, so "J-1.234-5" becomes "J12345".
    ''' With op True it is compared with crif stripped the same way in SQL; with op False it is
    ''' compared with cid. The method returns False on an empty key or when ConectaLe fails, and
    ''' otherwise returns True only if a row was found.
    ''' </summary>
    Private Function BusqueLocalClientes(ByVal bfind As String, ByVal op As Boolean) As Boolean
        If bfind = "" Then Return False
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        If op Then
            MyCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono from clientes where replace(replace(crif,'-',''),'.','') = @bfind;"
        Else
            MyCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono from clientes where cid = @bfind;"
        End If
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim retu As Boolean = False
            ' Fields are cleared first, so a search with no match leaves name, address and phone
            ' blank and the id at 0, while the typed tax id stays. They are filled only when a row
            ' exists.
            Call Charg(False)
            If MyData.Rows.Count > 0 Then
                Call Charg(True)
                retu = True
            End If
            Call CN_Close(CoN)
            Return retu
        Catch ex As Exception
            ' On an error, the id is reset only for tax-id searches. The connection is still
            ' closed before the message is shown.
            If op Then LblIdCl.Text = 0
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Clientes")
            Return False
        End Try
    End Function
    Private Sub Charg(ByVal byuno As Boolean)
        If Not byuno Then
            txtcliente.Text = ""
            txtdir.Text = ""
            txttel.Text = ""
            LblIdCl.Text = 0
        Else
            ' Only the first returned row is used; any further matches are ignored. The name is
            ' shown upper-cased, and the phone is set only when the stored one is not empty.
            LblIdCl.Text = Val(MyData.Rows(0).Item("cid").ToString)
            txtcliente.Text = MyData.Rows(0).Item("cnombre").ToString.ToUpper
            txtdir.Text = MyData.Rows(0).Item("cdireccion").ToString
            txtrif.Text = MyData.Rows(0).Item("crif").ToString
            If MyData.Rows(0).Item("ctelefono").ToString.Length > 0 Then txttel.Text = MyData.Rows(0).Item("ctelefono").ToString
        End If
    End Sub
    Private Sub txtcliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcliente.KeyPress
        ' Enter on the name jumps to OK when the caption is "Cambiar", and to the address
        ' otherwise. The single-line If/Else binds to the inner condition.
        If e.KeyChar = Chr(13) Then If btnOk.Text = "Cambiar" Then btnOk.Focus() Else txtdir.Focus()
    End Sub
    Private Sub txtdir_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdir.KeyPress
        ' Enter moves through address, phone and courier to OK.
        If e.KeyChar = Chr(13) Then txttel.Focus()
    End Sub

    Private Sub txttel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then txtdespachador.Focus()
    End Sub

    Private Sub txtdespachador_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdespachador.KeyPress
        If e.KeyChar = Chr(13) Then btnOk.Focus()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles btncancel.Click
        Me.Close() : Me.Dispose()
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles btnprint.Click
        ' Printing is refused while the status is "Nuevo"; Hacer sets "En Proceso" and enables the
        ' button.
        If lblestatus.Text = "Nuevo" Then Exit Sub
        ' Without fiscal printing, a pre-invoice printer must be configured before anything is
        ' sent.
        If PFiscal <> True AndAlso ImpPreFactura.ToString = Nothing Then
            MsgBox("¡No se ha detectado impresora para Pre-Facturas!", MsgBoxStyle.Critical, "Pre-Facturación")
            Exit Sub
        End If

        Dim aflx As New DataGridView
        ' The printer receives ventas' dbcuenta grid itself, along with ventas' total and Main's
        ' cash date.
        aflx = ventas.dbcuenta

        If PFiscal = True Then
            Dim prt As New Fiscales
            ' The header is one pipe-joined string in the order name|tax
            ' id|address|courier|date|time|phone. Both printer paths use the same order.
            If Not prt.SET_DeliveryPrint(ImpFact.ToString, (txtcliente.Text & "|" & txtrif.Text & "|" & txtdir.Text & "|" & txtdespachador.Text & "|" & lblfecha.Text & "|" & PrepararFormatoTimeFree(Main.LblHora.Text) & "|" & txttel.Text), aflx, ventas.lbltotalVenta.Text, Main.lblfecaja.Text) Then
                MsgBox("¡No se pudo realizar la Impresión!", MsgBoxStyle.Exclamation, "Error desconocido")
                Exit Sub
            End If
        Else
            ' Without fiscal equipment, printing the delivery ticket is refused when MyCodeCountry
            ' is 862, as the message states.
            If MyCodeCountry = 862 Then
                MsgBox("¡Función no permitida por regulaciones fiscales del País!", MsgBoxStyle.Exclamation, "No permitir Corte de Cuenta sin equipo fiscal")
                Exit Sub
            End If
            Dim prt As New Facturacion
            If Not prt.DeliveryPrint(ImpPreFactura.ToString, (txtcliente.Text & "|" & txtrif.Text & "|" & txtdir.Text & "|" & txtdespachador.Text & "|" & lblfecha.Text & "|" & PrepararFormatoTimeFree(Main.LblHora.Text) & "|" & txttel.Text), aflx, ventas.lbltotalVenta.Text, Main.lblfecaja.Text) Then
                MsgBox("¡No se pudo realizar el Ticket de Despacho!", MsgBoxStyle.Exclamation, "Error desconocido")
                Exit Sub
            End If
        End If
    End Sub
End Class
