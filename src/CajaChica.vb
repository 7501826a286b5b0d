''' <summary>
''' Petty cash: its movements (receipts ADM of the petty-cash transactions, 5 fund increase and
''' 6 fund decrease, kept in ispagos by PagoCtrlNew) and its balance. The toolbar adds a fund
''' increase or decrease through the payment control.
''' </summary>
Public Class CajaChica
    Private WithEvents TlIngreso As New ToolStripButton("Aumentar fondo")
    Private WithEvents TlEgreso As New ToolStripButton("Disminuir fondo")
    Private ReadOnly LblSaldo As New ToolStripLabel("")

    Public Sub New()
        InitializeComponent()
        ' Only active receipts of type 4 are read: fund increases (relation 5 with sdebehaber 0)
        ' and decreases (relation 6 with sdebehaber 1), oldest first.
        Consulta = "select sidpayme,sdatepayme,stime_reg,sidped,sdeta,sdetb,smontoa,smontob,sdebehaber,sref,suser from ispagos where stipodoc=4 and ((sidrelation=5 and sdebehaber=0) or (sidrelation=6 and sdebehaber=1)) and sstatuspayme=0 order by sdatepayme,stime_reg"
        tlguardar.Visible = False : tleliminar.Visible = False
        dbtabla.ReadOnly = True
        ' The Contains guard keeps the three toolbar items from being added a second time.
        If Not ToolStrip1.Items.Contains(TlIngreso) Then ToolStrip1.Items.AddRange(New ToolStripItem() {TlIngreso, TlEgreso, LblSaldo})
    End Sub

    Protected Overrides Sub Cargar()
        MyBase.Cargar()
        Dim saldo As Double = 0
        For i As Integer = 0 To dbtabla.Rows.Count - 1
            Dim m As Double = NumeroDe(dbtabla.Item("smontoa", i).Value)
            ' A true sdebehaber subtracts smontoa, otherwise it adds. For example, an increase of
            ' 100 and a decrease of 30 give a balance of 70.
            If CBool(dbtabla.Item("sdebehaber", i).Value) Then saldo -= m Else saldo += m
        Next
        LblSaldo.Text = "Saldo: " & My_Formati(saldo, decTot, 1) & " " & Mone.ToString
        ' The click handlers read the unformatted balance from Tag, because the label text carries
        ' formatting and the currency.
        LblSaldo.Tag = saldo
    End Sub

    Private Sub TlIngreso_Click(sender As Object, e As EventArgs) Handles TlIngreso.Click
        Dim saldo As Double = NumeroDe(LblSaldo.Tag)
        PrepararDocsIngresosNew(5, 1, 0, "Aumento de fondo de Caja Chica", "", "0", Main.lblfecaja.Text, 0, saldo, 0, 0, 0, False, 0, "", 0,
                                OperadorDiariodeTurno, EstacionDiarioTurno, 0, False)
        ' Reloading refreshes the grid, the label and Tag after the new movement.
        Cargar()
    End Sub

    Private Sub TlEgreso_Click(sender As Object, e As EventArgs) Handles TlEgreso.Click
        Dim saldo As Double = NumeroDe(LblSaldo.Tag)
        ' A decrease is refused when the balance is zero or negative.
        If saldo <= 0 Then
            MsgBox("¡La caja chica no tiene saldo!", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        PrepararDocsEgresosNew(0, 6, 1, saldo, "Disminuir fondo de Caja Chica", "", "0", Main.lblfecaja.Text, 0, saldo, 0, 0, 0, False, 0, "", 0,
                               OperadorDiariodeTurno, EstacionDiarioTurno, 0, False)
        Cargar()
    End Sub
End Class
