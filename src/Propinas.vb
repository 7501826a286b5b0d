''' <summary>
''' Dialog for entering a tip in two currencies and passing it to the PagoNew form. Amounts arrive
''' in Txtc1 and TxtC2 from the physical keyboard or from the on-screen keypad, which writes into
''' whichever box elan marks as active. Asiii converts the TxtC2 amount with the Monex1 exchange
''' rate, adds it to the Txtc1 amount and shows the sum in LbltotalPropinas. PreparaEntorno is meant
''' to be called before the form is shown, to seed both amounts and the title. Button1 copies all
''' three amounts into PagoNew's labels, calls PagoNew.SumaPagos and closes the dialog.
''' </summary>
Public Class Propinas
    Dim whereim As Int16
    Dim nmoney As Int32 = 0
    ''' <summary>
    ''' Active box for keypad input: 1 means Txtc1, 2 means TxtC2. It is set by each box's GotFocus
    ''' handler.
    ''' </summary>
    Dim elan As Byte = 1

    Friend Sub PreparaEntorno(ByVal Ititul As String, ByVal cuantoa As Double, ByVal cuantob As Double)
        Txtc1.Text = cuantoa
        TxtC2.Text = cuantob
        Me.Text = Ititul
        ' Assigning the text from code does not trigger a recalculation, because the TextChanged
        ' handlers skip unfocused boxes, so the total is computed here.
        Asiii()
        Label14.Text = "Ingrese el monto de propina en la moneda correspondiente"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Non-numeric text is replaced with 0 so that the CDbl calls below cannot throw.
        If Not IsNumeric(Txtc1.Text) Then Txtc1.Text = 0
        If Not IsNumeric(TxtC2.Text) Then : TxtC2.Text = 0 : TxtC2.Tag = 0 : End If

        PagoNew.LblPropinaA.Text = ModMain.My_Formati(CDbl(Txtc1.Text), decTot, 1)
        PagoNew.LblPropinaB.Text = ModMain.My_Formati(CDbl(TxtC2.Text), decTot, 1)
        PagoNew.LblPropinaMain.Text = ModMain.My_Formati(CDbl(LbltotalPropinas.Text), decTot, 1)

        ' Called only after the three PagoNew labels hold the new tip values.
        PagoNew.SumaPagos()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtc1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtc1.KeyPress
        ' Both '.' and ',' are routed through ModMain.Cambiadecimales, and its numeric result
        ' becomes the typed character.
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(ModMain.Cambiadecimales(CStr(e.KeyChar)))

        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(Keys.Back) OrElse e.KeyChar = ChrW(Keys.Return) OrElse e.KeyChar = ","c OrElse e.KeyChar = "."c Then
        Else
            ' Any key outside digits, Backspace, Enter and the two separators becomes a null
            ' character, so the box does not insert it.
            e.KeyChar = ChrW(0)
        End If

        ' Enter moves to the second amount; in TxtC2, Enter confirms the dialog instead.
        If e.KeyChar = ChrW(Keys.Return) Then TxtC2.Focus()
    End Sub

    Private Sub txtc1_GotFocus(sender As Object, e As EventArgs) Handles Txtc1.GotFocus
        If Txtc1.Text <> "" Then
            Txtc1.SelectionStart = 0
            Txtc1.SelectionLength = Len(Txtc1.Text)
        End If
        elan = 1
    End Sub

    Private Sub Txtc2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtC2.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(ModMain.Cambiadecimales(CStr(e.KeyChar)))

        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(Keys.Back) OrElse e.KeyChar = ChrW(Keys.Return) OrElse e.KeyChar = ","c OrElse e.KeyChar = "."c Then
        Else
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Return) Then Button1.PerformClick()
    End Sub

    Private Sub Txtc2_GotFocus(sender As Object, e As EventArgs) Handles TxtC2.GotFocus
        If TxtC2.Text <> "" Then
            TxtC2.SelectionStart = 0
            TxtC2.SelectionLength = Len(TxtC2.Text)
        End If
        elan = 2
    End Sub

    Private Sub checkpaid_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Txtc1.Focus()
    End Sub

    ''' <summary>
    ''' Appends the key to the active box, so "12" followed by 5 becomes "125". "&lt;" clears the
    ''' whole field rather than only its last character.
    ''' </summary>
    Sub Peticion(lu As Char)

        If elan = 1 Then
            If lu = "<" Then Txtc1.Text = "" Else Txtc1.Text += lu
        Else
            If lu = "<" Then TxtC2.Text = "" Else TxtC2.Text += lu
        End If

        ' Keypad buttons hold focus, so the text box's TextChanged guard skips; the total is
        ' recalculated here instead.
        Asiii()
    End Sub

    Private Sub Button35_Click(sender As Object, e As EventArgs) Handles Button35.Click
        Peticion(","c)
    End Sub

    Private Sub Button36_Click(sender As Object, e As EventArgs) Handles Button36.Click
        Peticion("<"c)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Peticion("7"c)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Peticion("8"c)
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Peticion("9"c)
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Peticion("4"c)
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Peticion("5"c)
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Peticion("6"c)
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Peticion("1"c)
    End Sub

    Private Sub Button34_Click(sender As Object, e As EventArgs) Handles Button34.Click
        Peticion("0"c)
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Peticion("2"c)
    End Sub

    Private Sub Button33_Click(sender As Object, e As EventArgs) Handles Button33.Click
        Peticion("3"c)
    End Sub
    Private Sub txtc1_TextChanged(sender As Object, e As EventArgs) Handles Txtc1.TextChanged
        ' Only typing in the focused box recalculates here; code-driven changes call Asiii
        ' themselves.
        If Not Txtc1.Focused Then Exit Sub
        Asiii()
    End Sub

    Private Sub txtc2_TextChanged(sender As Object, e As EventArgs) Handles TxtC2.TextChanged
        If Not TxtC2.Focused Then Exit Sub
        Asiii()
    End Sub

    Sub Asiii()
        Dim nMonBs As Double = 0
        Dim nMonUsd As Double = 0
        Dim DiferenciaMonex1 As Double = 0

        ' Text that is not numeric counts as 0.
        If IsNumeric(Txtc1.Text) Then nMonBs = CDbl(Txtc1.Text)
        If IsNumeric(TxtC2.Text) Then nMonUsd = CDbl(TxtC2.Text)

        TxtC2.Tag = DiferenciaMonex1
        ' The TxtC2 amount is converted with the collection exchange rate of currency Monex1.
        DiferenciaMonex1 = ModMain.PriceInDifMoneyUPS(nMonUsd, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))

        ' Example: Txtc1 = 10 and a converted TxtC2 of 5 give a total of 15, formatted with decTot
        ' decimals.
        LbltotalPropinas.Text = ModMain.My_Formati(nMonBs + DiferenciaMonex1, decTot, 1)
    End Sub

    Private Sub checkpaid_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label1.Text = Mone.ToString
        Label2.Text = Monex1.ToString
    End Sub
End Class
