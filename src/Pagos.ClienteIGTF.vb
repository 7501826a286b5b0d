' Drives the customer and levy parts of a payment form. It loads a found customer's data into the
' form's controls, clears those controls, computes a 3 percent levy on the amount due, and returns
' to the calling screen. The caller is picked by lblllamada: a value of 1 means AdminProceso, and
' any other value means ventas. Totals are read from that caller, and its surcharge and discount
' labels are reset on return. Customer loading and clearing both end by recalculating through
' SumaSaldosafav, and clearing also recalculates through SumaPagos.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zeroes the levy and discount labels on the calling form and makes it re-total before this
    ''' form closes, so leaving through this menu removes any levy added here.
    ''' </summary>
    Private Sub RegresarAVentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        If Val(lblllamada.Text) = 1 Then
            AdminProceso.lblprd.Text = 0
            AdminProceso.lbligtf.Text = 0
            AdminProceso.SumarCuentas()
        Else
            ventas.lbligtf.Text = 0
            ventas.lblmidesc.Text = 0
            ventas.AutosumaFac()
        End If

        Me.Close()
        Me.Dispose()
    End Sub

    Friend Function BuscarClienteAqui(ByVal Bfind As String, ByVal Op As Integer) As Boolean
        'busca el cliente con RIF completo
        BuscarClienteAqui = False
        ' An empty key or "0" returns False without touching any control.
        If Bfind = "" Then Exit Function
        If Bfind = "0" Then Exit Function
        Dim cad As String
        cad = ObtenerDatosdeClientes(Bfind, Op)
        Try
            If cad = "" Then
                LimpiarDatosClientes()
                LockClientesAqui(False)
                BuscarClienteAqui = False 'no cargo los datos
            Else
                ' Shows the first 10 characters of the text that was searched for, because
                ' txtrifcaja is overwritten a few lines below.
                lblinforma.Text = "¡Encontrado (" & Strings.Left(txtrifcaja.Text, 10) & " ...!)"
                ' Expects at least 19 pipe-separated fields, read by position. A shorter string
                ' throws an index error, which the Catch below turns into a cleared form and a
                ' False result.
                Dim arreglo As String() = Split(cad, "|")
                lblidcl.Text = Val(arreglo(0))
                txtnombrecaja.Text = arreglo(1)
                txtrifcaja.Text = arreglo(2)
                txtdircaja.Text = arreglo(3)
                txttelcaja.Text = arreglo(4)
                txtemail.Text = arreglo(5)
                Dim LimiteAva As Double = 0
                Dim limiteUtil As Double = 0
                Dim saldooP As Double = 0
                Dim saldooPanticipo As Double = 0
                Dim limiteCorp As Double = 0
                ' A non-numeric field leaves its value at 0.
                If IsNumeric(arreglo(6)) Then LimiteAva = arreglo(6)
                If IsNumeric(arreglo(7)) Then limiteUtil = arreglo(7)
                If IsNumeric(arreglo(8)) Then limiteCorp = arreglo(8)
                If IsNumeric(arreglo(15)) Then saldooP = arreglo(15)
                If IsNumeric(arreglo(16)) Then saldooPanticipo = arreglo(16)

                lbldeuda1.Text = LimiteAva
                lblafavorA.Text = limiteUtil
                lblafavorB.Text = saldooP
                lblafavorC.Text = saldooPanticipo

                cmbjuridica.Text = DevJuridicoSTR(Val(arreglo(9)))
                cmbidentifica.Text = DevIdentificaSTR(Val(arreglo(10)))
                cmbcontribuye.Text = DevContribuyeSTR(Val(arreglo(11)))

                SumaSaldosafav()
                ' lbltotalafavor is refreshed by SumaSaldosafav just above. With Option Strict
                ' Off, its text is converted to a number for this comparison.
                If lbltotalafavor.Text > 0 Then
                    btnsaldo.Enabled = True
                Else
                    btnsaldo.Enabled = False
                End If
                ' When IlimiteCredit is 2 or 3, the corporate limit is converted using the
                ' exchange rate of Monex1 or Monex2. Any other value keeps the stored amount.
                If limiteCorp > 0 Then
                    If IlimiteCredit = 2 Then
                        limiteCorp = PriceInDifMoneyUPS(limiteCorp, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    ElseIf IlimiteCredit = 3 Then
                        limiteCorp = PriceInDifMoneyUPS(limiteCorp, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                    End If
                End If
                ' The available credit is the limit minus field 6. For example, a limit of 1000
                ' with 250 in field 6 gives 750. The result can be negative.
                txtlimite.Text = My_Formati(limiteCorp - LimiteAva, decTot, 0)
                Dim estado As Integer = Val(arreglo(12))
                ' An inactive customer disables the menu, Button1 and the discount button, and
                ' starts Timer1.
                If estado = 0 Then
                    'INACTIVO
                    lblstatus.Text = "¡Cliente Inactivo!"
                    MenuStrip1.Enabled = False
                    Button1.Enabled = False
                    btndescuento.Enabled = False
                    Timer1.Enabled = True
                Else
                    'ACTIVO
                    lblstatus.Text = ""
                    MenuStrip1.Enabled = True
                    Button1.Enabled = True
                    btndescuento.Enabled = True
                    Timer1.Enabled = False
                    lblstatus.ForeColor = Color.Red
                    ' A positive field 17 replaces the empty status text with an overdue-documents
                    ' warning.
                    If Val(arreglo(17)) > 0 Then
                        lblstatus.Text = "¡Cliente con DOC Vencidos!"
                        lblstatus.ForeColor = Color.Red
                    End If
                End If
                'MEMBRESIAS
                LblIdMembresia.Text = arreglo(18)
                '17-10-2022
                FuncionesEspecialesByCountry()
                lblextradatos.Text = arreglo(13)
                LockClientesAqui(True)
                BuscarClienteAqui = True 'cargo los datos
            End If
        Catch ex As Exception
            ' The Catch path clears the fields but does not call LockClientesAqui.
            LimpiarDatosClientes()
            BuscarClienteAqui = False 'no cargo los datos
        End Try
    End Function

    ''' <summary>
    ''' Combo boxes keep their current text and fall back to the code-0 text only when empty.
    ''' SumaPagos runs last, after every balance label has been zeroed.
    ''' </summary>
    Private Sub LimpiarDatosClientes()
        lblinforma.Text = "" 'informacion al usuario
        txtnombrecaja.Clear()
        lblidcl.Text = 0
        txtrifcaja.Clear()
        txtdircaja.Clear()
        txttelcaja.Clear()
        txtemail.Clear()
        lbldeuda1.Text = 0
        'mayo 2023
        LblIdMembresia.Text = 0
        lblafavorA.Text = 0
        lblafavorB.Text = 0
        lblafavorC.Text = 0
        SumaSaldosafav()
        btnsaldo.Enabled = False
        If cmbjuridica.Text = "" Then cmbjuridica.Text = DevJuridicoSTR(0)
        If cmbidentifica.Text = "" Then cmbidentifica.Text = DevIdentificaSTR(0)
        If cmbcontribuye.Text = "" Then cmbcontribuye.Text = DevContribuyeSTR(0)
        lblextradatos.Text = ""
        lblafav1.Text = 0
        lblafav2.Text = 0
        lblafav3.Text = 0
        lblutilizado.Text = 0
        SumaPagos()
    End Sub

    Friend Sub CheckIGTF()
        ' Runs only when IsAgenteRetIva is True and MyCodeCountry is 862. Otherwise no label
        ' changes.
        If IsAgenteRetIva = True And MyCodeCountry = 862 Then
            ' The labels are reset first, so every early exit leaves the base and the levy at zero
            ' and lblfinal equal to the caller's total.
            lblcaligtf.Text = My_Formati(0, decTot, 1)
            lbltotigtf.Text = My_Formati(0, decTot, 1)
            Dim cuenta As Double = 0
            If Val(lblllamada.Text) = 1 Then
                cuenta = AdminProceso.lblpvptotal.Text
            Else
                cuenta = ventas.lbltotalVenta.Text
            End If
            lblfinal.Text = My_Formati(cuenta, decTot, 1)
            Dim inttipodeventa As Short = 0
            Dim CalIgtf As Double = 0
            CalIgtf = CDbl(lblespecial.Text) + CDbl(lblinternacional.Text)
            ' Cash sales start from lblespecial plus lblinternacional, and only a multiple-payment
            ' cash sale caps the base. Other sales are levied only when chkcalcularigt is checked,
            ' and then on the whole total.
            If lbltipodevenTa.Text = "Venta de Contado" Then
                If rbmultiple.Checked = True And lbltipodevenTa.Text = "Venta de Contado" Then
                    inttipodeventa = 1
                End If
            Else
                If chkcalcularigt.CheckState = CheckState.Unchecked Then Exit Sub
                CalIgtf = CDbl(lblfinal.Text)
            End If
            If CalIgtf = 0 Then Exit Sub

            ' The base excludes the tip, so it is the final amount minus LblPropinaMain.
            lblcaligtf.Text = My_Formati(CDbl(lblfinal.Text) - CDbl(LblPropinaMain.Text), decTot, 1)
            lbltotigtf.Text = My_Formati(0, decTot, 1)
            Dim BaseTotal As Double = lblcaligtf.Text
            Dim alicuota As Double = 3.0
            If inttipodeventa = 1 Then
                'AGREGADA 14082023*
                Dim BaseImponible As Double = 0
                ' Example: total 100 with a tip of 10 gives BaseTotal 90. Special payments of 40
                ' give a levy of 1.20 and a final of 101.20. Payments of 120 are capped at 90,
                ' giving a levy of 2.70.
                If CalIgtf > BaseTotal Then
                    BaseImponible = BaseTotal
                Else
                    BaseImponible = CalIgtf
                End If
                Dim AuxBase As Double = BaseImponible
                If AuxBase < 0 Then AuxBase = 0
                lblcaligtf.Text = My_Formati(AuxBase, decTot, 1)
                lbltotigtf.Text = My_Formati(AuxBase * alicuota / 100, decTot, 1)
                ' The levy is added to the caller's total, which still includes the tip.
                lblfinal.Text = My_Formati(cuenta + (CDbl(lbltotigtf.Text)), decTot, 1)
                'FIN AGREGADA 14082023*
            Else
                lblcaligtf.Text = My_Formati(BaseTotal, decTot, 1)
                lbltotigtf.Text = My_Formati(BaseTotal * alicuota / 100, decTot, 1)
                lblfinal.Text = My_Formati(cuenta + (CDbl(lbltotigtf.Text)), decTot, 1)
            End If
            ' Runs after the levy and final labels are updated, so it sees the new amounts.
            InformaCambioOtrasMonedas()
        End If
    End Sub

End Class
