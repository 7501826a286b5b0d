' Saves and restores two search-mode menu choices in a local text file, and works out the IGTF tax
' shown on the payment form. The two IGTF menu handlers set LblIgtfMUestra to "Total" or "Auto"
' and then call ValidarIgtfTotalico. That method sets the shared siAplicaIGTFenpagos and
' MOntoAplicanteIGTF values and then calls SumaPagos. CheckIGTFNew reads those shared values and
' the sale total to fill the base, tax and final labels. The sale total comes from Facturador when
' lblllamada is 1 and from ventas otherwise.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports Hotel.Funciones_Factura
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites the file with nine lines, each starting with "x" so LocalConfOpen can strip the
    ''' first character. Line one holds the RIF item's CheckState as a number (for example "x1" when
    ''' Checked), line two holds the membership item's, and the rest hold only "x".
    ''' </summary>
    Friend Sub LocalConfSave()
        Dim RutaFichero = RutaLocal.ToString + "COVPG1LOCAL.DAT"
        Dim objWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(RutaFichero, False)
        Try
            objWriter.WriteLine("x" & PorRIFToolStripMenuItem.CheckState) ' 0 ff
            objWriter.WriteLine("x" & PorMembresíaToolStripMenuItem.CheckState)
            objWriter.WriteLine("x") 'FUTURO 2
            objWriter.WriteLine("x") 'FUTURO 3
            objWriter.WriteLine("x") 'FUTURO 4
            objWriter.WriteLine("x") 'FUTURO 5
            objWriter.WriteLine("x") 'FUTURO 6
            objWriter.WriteLine("x") 'FUTURO 7
            objWriter.WriteLine("x") 'FUTURO 8 ff
            objWriter.Close()
            objWriter.Dispose()
        Catch ex As Exception
            objWriter.Close()
            objWriter.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' With no file, RIF search is checked and AjustarPOrdondeBusco gets mode 0.
    ''' </summary>
    Private Sub LocalConfOpen()
        Dim RutaFichero = RutaLocal.ToString + "COVPG1LOCAL.DAT"
        If Not My.Computer.FileSystem.FileExists(RutaFichero) Then
            PorRIFToolStripMenuItem.CheckState = CheckState.Checked
            AjustarPOrdondeBusco(0)
        Else
            Try
                Dim objReader As New StreamReader(RutaFichero)
                Dim sLine As String = ""
                Dim x As Integer = 0
                Dim arrText(10) As String
                Do
                    sLine = objReader.ReadLine()
                    If Not sLine Is Nothing Then
                        ' Mid(sLine, 2) drops the leading "x", and Val turns "1" into 1. A line
                        ' holding only "x" yields 0. LocalConfSave writes nine lines, which fit in
                        ' the eleven slots of arrText.
                        arrText(x) = Val(Mid(sLine, 2))
                    Else
                        Exit Do
                    End If
                    x = x + 1
                Loop
                PorRIFToolStripMenuItem.CheckState = Val(arrText(0))
                PorMembresíaToolStripMenuItem.CheckState = Val(arrText(1))
                Dim otrotipo As Int16 = 0
                ' Mode 1 is chosen only when the membership item is Checked; otherwise mode 0 is
                ' used.
                If PorMembresíaToolStripMenuItem.CheckState = CheckState.Checked Then
                    otrotipo = 1
                End If
                AjustarPOrdondeBusco(otrotipo)
                objReader.Close()
                objReader.Dispose()
            Catch ex As Exception
                PorRIFToolStripMenuItem.CheckState = CheckState.Checked
                AjustarPOrdondeBusco(0)
            End Try
        End If
    End Sub
    '' ahora aplicado
    'Se distribuyó un ajuste del IGTF, en virtud de la situación del mercado electrónico de créditos, que opera con dólares de Estados Unidos. Al respecto, se eliminó el IGTF sobre el pago de bienes y servicios en las transacciones realizadas a través de tarjetas de débito, crédito y prepagadas, a fin de simplificar la identificación de los sujetos pasivos, tomando en cuenta que los puntos de venta tradicionales tienen el aval de las instituciones financieras, en cuanto al domicilio fiscal del contribuyente.
    Public Sub ValidarIgtfTotalico()
        ' Only "Total" makes the whole sale total the IGTF amount. Any other text turns the flag
        ' off and zeroes the amount.
        If LblIgtfMUestra.Text = "Total" Then
            siAplicaIGTFenpagos = True
            If Val(lblllamada.Text) = 1 Then
                MOntoAplicanteIGTF = Facturador.lblTotalVenta.Text
            Else
                MOntoAplicanteIGTF = ventas.lbltotalVenta.Text
            End If

        Else
            siAplicaIGTFenpagos = False
            MOntoAplicanteIGTF = 0
        End If

        ' Payments are summed again so their totals reflect the new IGTF setting.
        SumaPagos()
    End Sub
    Friend Sub CheckIGTFNew()
        ' The labels are reset to zero, and the final total to sale plus tip, before the checks
        ' below. That way any early exit leaves no tax shown.
        lblcaligtf.Text = My_Formati(0, decTot, 1)
        lbltotigtf.Text = My_Formati(0, decTot, 1)
        Dim Grn_Neto As Double = 0
        If Val(lblllamada.Text) = 1 Then
            Grn_Neto = Facturador.lblTotalVenta.Text
        Else
            Grn_Neto = ventas.lbltotalVenta.Text
        End If
        LblFinal.Text = Grn_Neto + LblPropinaMain.Text
        ' The tax is computed only when the country code is 862, IsAgenteRetIva is true, the flag
        ' is on and the amount is positive.
        If MyCodeCountry <> 862 Then Exit Sub
        If Not IsAgenteRetIva Then Exit Sub
        If Not siAplicaIGTFenpagos Then Exit Sub
        If MOntoAplicanteIGTF <= 0 Then Exit Sub
        Dim ventG As Double = 0
        If Val(lblllamada.Text) = 1 Then
            ventG = Facturador.lblTotalVenta.Text
        Else
            ventG = ventas.lbltotalVenta.Text
        End If
        Dim Base As Double = MOntoAplicanteIGTF
        ' When deContadoOaCRedito is true, the whole sale becomes the base, replacing
        ' MOntoAplicanteIGTF. The base is then capped at the sale total. For example, a sale of
        ' 100 with an amount of 150 gives a base of 100 and a tax of 3.
        If deContadoOaCRedito Then
            Base = ventG
        End If
        If Base = 0 Then Exit Sub
        If Base >= ventG Then Base = ventG
        Dim intPorc As Double = 3
        lblcaligtf.Text = My_Formati(Base, decTot, 1)
        lbltotigtf.Text = My_Formati((Base * intPorc) / 100, decTot, 1)

        ' The final total is sale plus tax plus tip, with the label texts converted to numbers by
        ' the addition.
        LblFinal.Text = My_Formati(ventG + lbltotigtf.Text + LblPropinaMain.Text, decTot, 1)
    End Sub

    Private Sub IGTFSobreElMontoTotalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IGTFSobreElMontoTotalToolStripMenuItem.Click
        ' The base mode cannot be changed while DbPagos holds any payment row.
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Para aplicar esta función no puede tener Pagos registrados!", MsgBoxStyle.Exclamation, "No valido en el estado actual")
            Exit Sub
        End If
        LblIgtfMUestra.Text = "Total"
        ValidarIgtfTotalico()
    End Sub

    Private Sub SobrePagoDeterminadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobrePagoDeterminadoToolStripMenuItem.Click
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Para aplicar esta función no puede tener Pagos registrados!", MsgBoxStyle.Exclamation, "No valido en el estado actual")
            Exit Sub
        End If
        LblIgtfMUestra.Text = "Auto"
        ValidarIgtfTotalico()
    End Sub
    Private Sub MetodoPrincipalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetodoPrincipalToolStripMenuItem.Click
        ' MetodoFacturaUNooDos is 0 for the principal method and 1 for the secondary one. The two
        ' menu items are kept mutually exclusive.
        MetodoFacturaUNooDos = 0
        MetodoSecundarioToolStripMenuItem.Checked = False
        MetodoPrincipalToolStripMenuItem.Checked = True
    End Sub

    Private Sub MetodoSecundarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MetodoSecundarioToolStripMenuItem.Click
        MetodoFacturaUNooDos = 1
        MetodoSecundarioToolStripMenuItem.Checked = True
        MetodoPrincipalToolStripMenuItem.Checked = False
    End Sub

    Private Sub LblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblStatus.Click

    End Sub

End Class
