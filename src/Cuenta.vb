''' <summary>
''' Accounts receivable and payable, one mode at a time (PreparaEntornodeCuentas): 0 what
''' customers owe (deudacustomerlist, lidtipodeuda 0), 1 what is owed to customers
''' (deudacustomerlist, lidtipodeuda 1), 2 what is owed to suppliers (deudasupplierlist). Each
''' document is listed with its total, paid amount and balance; Abonar / Pagar records a payment
''' on the selected one (Inst_AbonarDevolverDeuda...) and, with a bank chosen, the deposit or
''' withdrawal in that bank (Guardar_Bancos_Moving, in local currency); a customer's payment in mode 0
''' also comes off what the customer owes (clientes.cdeuda).
''' </summary>
Public Class Cuenta

    Private Modo As Integer
    Private IdFiltro As Integer
    Private RefFiltro As Integer

    ''' <summary>
    ''' nmodo: 0 receivables from customers, 1 payables to customers, 2 payables to suppliers.
    ''' nid limits the list to one customer or supplier (0 all) and nnombre names it in the title;
    ''' nidreferencia limits it to one order or purchase (lpedidodoc, 0 all); ntodos other than 0
    ''' lists the paid documents too.
    ''' </summary>
    Friend Sub PreparaEntornodeCuentas(ByVal nmodo As Integer, ByVal nid As Integer, ByVal nnombre As String, ByVal nidreferencia As Integer, ByVal ntodos As Integer)
        Modo = nmodo
        IdFiltro = nid
        RefFiltro = nidreferencia
        chkpendientes.Checked = (ntodos = 0)
        Select Case nmodo
            Case 0 : Me.Text = "Cuentas por cobrar a clientes"
            Case 1 : Me.Text = "Cuentas por pagar a clientes"
            Case Else : Me.Text = "Cuentas por pagar a proveedores"
        End Select
        If nnombre <> "" Then Me.Text &= " - " & nnombre
        If Me.Visible Then Listar()
    End Sub

    Private Sub Cuenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbbanco.Items.Clear()
        cmbbanco.Items.Add("")
        For Each r As DataRow In ConsultaParam("SELECT bid, bnombre FROM banco ORDER BY bnombre").Rows
            cmbbanco.Items.Add(r("bid").ToString & " - " & r("bnombre").ToString)
        Next
        Listar()
    End Sub

    Private Sub Listar()
        Dim sql As String
        If Modo = 2 Then
            sql = "SELECT d.lyo, p.srif AS rif, p.snombre AS nombre, d.ltipodoc, d.ldocnumber, d.lfecha, d.lfechavence, d.lmonedeuda," &
                  " d.ltasacambio, d.ltotaldeuda, d.ltotalpagado, d.ltotaldeuda-d.ltotalpagado AS saldo" &
                  " FROM deudasupplierlist d LEFT JOIN proveedores p ON p.sproid=d.lidcliente WHERE 1=1"
        Else
            sql = "SELECT d.lyo, c.crif AS rif, c.cnombre AS nombre, d.ltipodoc, d.ldocnumber, d.lfecha, d.lfechavence, d.lmonedeuda," &
                  " d.ltasacambio, d.ltotaldeuda, d.ltotalpagado, d.ltotaldeuda-d.ltotalpagado AS saldo" &
                  " FROM deudacustomerlist d LEFT JOIN clientes c ON c.cid=d.lidcliente WHERE d.lidtipodeuda=@tipo"
        End If
        If IdFiltro > 0 Then sql &= " AND d.lidcliente=@id"
        If RefFiltro > 0 Then sql &= " AND d.lpedidodoc=@ref"
        If chkpendientes.Checked Then sql &= " AND round(d.ltotaldeuda-d.ltotalpagado,2)>0"
        If Trim(txtbuscar.Text) <> "" Then sql &= IIf(Modo = 2, " AND (p.snombre LIKE @b OR p.srif LIKE @b", " AND (c.cnombre LIKE @b OR c.crif LIKE @b") & " OR d.ldocnumber LIKE @b)"
        sql &= " ORDER BY d.lfechavence, d.lyo"
        Dim t As DataTable = ConsultaParam(sql, "@tipo", Modo, "@id", IdFiltro, "@ref", RefFiltro, "@b", "%" & Trim(txtbuscar.Text) & "%")
        t.Columns.Add("Documento")
        t.Columns.Add("Moneda")
        Dim deuda, pagado As Double
        For Each r As DataRow In t.Rows
            r("Documento") = DevTipoDocsOficialSTR(Val(r("ltipodoc").ToString)) & " " & r("ldocnumber").ToString
            r("Moneda") = DevMonedaSTR(Val(r("lmonedeuda").ToString))
            deuda += NumeroDe(r("ltotaldeuda"))
            pagado += NumeroDe(r("ltotalpagado"))
        Next
        dbcuentas.DataSource = t
        For Each col As String In {"ltipodoc", "ldocnumber", "lmonedeuda", "ltasacambio"}
            If dbcuentas.Columns.Contains(col) Then dbcuentas.Columns(col).Visible = False
        Next
        Dim titulos As New Dictionary(Of String, String) From {{"lyo", "Nro."}, {"rif", IDpais.ToString}, {"nombre", "Nombre"},
            {"lfecha", "Emisión"}, {"lfechavence", "Vence"}, {"ltotaldeuda", "Total"}, {"ltotalpagado", "Pagado"}, {"saldo", "Saldo"}}
        For Each par In titulos
            If dbcuentas.Columns.Contains(par.Key) Then dbcuentas.Columns(par.Key).HeaderText = par.Value
        Next
        If dbcuentas.Columns.Count > 4 Then
            dbcuentas.Columns("Documento").DisplayIndex = 3
            dbcuentas.Columns("Moneda").DisplayIndex = 4
        End If
        lbltotales.Text = t.Rows.Count & " documento(s)   Total: " & My_Formati(deuda, decTot, 1) & "   Pagado: " & My_Formati(pagado, decTot, 1) &
                          "   Saldo: " & My_Formati(deuda - pagado, decTot, 1)
    End Sub

    Private Sub BtnActualizar_Click(sender As Object, e As EventArgs) Handles BtnActualizar.Click
        Listar()
    End Sub

    Private Sub chkpendientes_CheckedChanged(sender As Object, e As EventArgs) Handles chkpendientes.CheckedChanged
        If Me.Visible Then Listar()
    End Sub

    Private Sub txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = Chr(13) Then Listar() : e.Handled = True
    End Sub

    ''' <summary>
    ''' Records a payment on the selected document, in the document's currency, at most its
    ''' balance.
    ''' </summary>
    Private Sub BtnAbonar_Click(sender As Object, e As EventArgs) Handles BtnAbonar.Click
        If dbcuentas.CurrentRow Is Nothing Then Exit Sub
        Dim r As DataRowView = CType(dbcuentas.CurrentRow.DataBoundItem, DataRowView)
        Dim lyo As Integer = Val(r("lyo").ToString)
        Dim saldo As Double = Math.Round(NumeroDe(r("saldo")), 2)
        If saldo <= 0 Then
            MsgBox("¡Este documento no tiene saldo pendiente!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim texto As String = InputBox("Monto a abonar al documento " & r("Documento").ToString & " (" & r("Moneda").ToString & ")" & vbCrLf &
                                       "Saldo: " & My_Formati(saldo, decTot, 1), Me.Text, My_Formati(saldo, decTot, 0))
        If texto = "" Then Exit Sub
        Dim monto As Double = NumeroDe(texto)
        If monto <= 0 Or Math.Round(monto, 2) > saldo Then
            MsgBox("¡Monto no válido!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim fecha As String = Main.lblfecaja.Text
        Dim ok As Boolean
        If Modo = 2 Then
            ok = Inst_AbonarDevolverDeudaSupplierDocs(lyo, monto, fecha, True)
        Else
            ok = Inst_AbonarDevolverDeudaClientexDocs(lyo, monto, fecha, True)
        End If
        If Not ok Then
            MsgBox("¡No se pudo registrar el abono!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim tasa As Double = NumeroDe(r("ltasacambio"))
        Dim local As Double = IIf(Val(r("lmonedeuda").ToString) > 0 And tasa > 0, monto * tasa, monto)
        ' What a customer pays on its debt comes off what it owes (cdeuda, in the main currency).
        If Modo = 0 Then EjecutaParam("UPDATE clientes SET cdeuda=cdeuda-@m WHERE cid=(SELECT lidcliente FROM deudacustomerlist WHERE lyo=@lyo)", "@m", local, "@lyo", lyo)
        If cmbbanco.Text <> "" Then
            Dim nbid As Integer = Val(Split(cmbbanco.Text, " - ")(0))
            Guardar_Bancos_Moving(nbid, IIf(Modo = 0, "+", "-"), local, fecha, r("Documento").ToString,
                                  IIf(Modo = 0, "Cobro a ", "Pago a ") & r("nombre").ToString, False, Me.Text)
        End If
        Listar()
    End Sub

    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        ImprimirListado(Me.Text, TablaDeGrid(dbcuentas))
    End Sub

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
