' Prints the header blocks and the X/Z cash report for the billing form, in a full-page layout and
' in two receipt-width layouts. ReporteXoZ asks for a printer, sets the shared tipoTicket field
' and attaches one of two PrintPage handlers. Both handlers read tipoTicket, draw a company header
' and then print every row of Lreports.Dbh on one page. They close and dispose Lreports when they
' finish, so a fresh Lreports must be loaded before each report. The file also holds a
' currency-rate note builder, a routine that sends two fixed control strings to a named printer,
' and a class of fixed receipt labels.
Imports System.Text
Imports System.Drawing.Printing


Partial Public Class Facturacion

    Inherits System.Windows.Forms.Form





    ''' <summary>
    ''' Draws the full-page report header and returns the next free Y so the caller can continue
    ''' below it. Text goes at Corex plus a horizontal offset, and that offset is non-zero only when
    ''' the logo is drawn in position 1. The date and page number are right-aligned against the end
    ''' X of the rule.
    ''' </summary>
    Friend Function TituloReportes(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal Corey As Integer, ByVal Corex As Integer,
                                   ByVal IubicaLogoX As Short, ByVal NsizeLogoH As Integer, ByVal NsizeLogoW As Integer,
                                   ByVal LaPagina As Integer, ByVal siIMprimeLogo As Byte) As Integer
        Dim cabeza As New Font("Arial", 12, FontStyle.Bold)
        Dim s_tit5 As New Font("Arial", 8, FontStyle.Bold)
        Dim drawFormat As New StringFormat()
        Dim drawFormat1 As New StringFormat(StringFormatFlags.NoClip)
        Dim drawFormat3 As New StringFormat(StringFormatFlags.NoClip)

        drawFormat1.Alignment = StringAlignment.Center
        drawFormat3.Alignment = StringAlignment.Near
        drawFormat.Alignment = StringAlignment.Far

        Dim CorrecX As Integer = 0
        Dim DCorrecX As Integer = 0
        Dim CorrecY As Integer = 0
        Dim DAESPECI As Integer = 0


        ' A zero height resets both sizes to 100, which replaces a non-zero width that came with
        ' it.
        If NsizeLogoH = 0 Then
            NsizeLogoH = 100
            NsizeLogoW = 100
        End If

        ' When the file is missing or siIMprimeLogo is not 1, every offset stays 0, so the text
        ' starts at Corex whatever IubicaLogoX holds.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") And
           siIMprimeLogo = 1 Then

            Dim Corextmp As Integer = Corex
            ' Position 1 puts the logo at Corex and moves the text right by NsizeLogoH + 1 on the
            ' same rows. Positions 2 to 4 keep the text at Corex and push it down by NsizeLogoW,
            ' below the logo.
            If IubicaLogoX = 1 Then
                CorrecX = NsizeLogoH + 1
                Corextmp = Corex
                DAESPECI = 0
            ElseIf IubicaLogoX = 2 Then
                CorrecX = 0
                Corextmp = Corex
                DAESPECI = NsizeLogoW
            ElseIf IubicaLogoX = 3 Then
                CorrecX = 0
                ' The logo is centred on MarginBounds.Width + 60. With a width of 650 and a size
                ' of 100: 710 / 2 - 50 = 305.
                Corextmp = ((ev.MarginBounds.Width + 60) / 2) - (NsizeLogoH / 2)
                DAESPECI = NsizeLogoW
            ElseIf IubicaLogoX = 4 Then
                CorrecX = 0
                ' Right-hand placement. With a width of 650 and a size of 100: 710 - 0 = 710.
                Corextmp = (ev.MarginBounds.Width + 60) - (NsizeLogoH - 100)
                DAESPECI = NsizeLogoW
            Else
                ' Any other value puts the logo at the same X as position 4 but does not push the
                ' text down. It shortens the rule by NsizeLogoH so the rule ends before the logo.
                DCorrecX = NsizeLogoH
                DAESPECI = 0
                Corextmp = (ev.MarginBounds.Width + 60) - (NsizeLogoH - 100)
            End If
            Using logoImg As Drawing.Image = Drawing.Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ' NsizeLogoH is passed as the drawn width and NsizeLogoW as the drawn height,
                ' which is why DAESPECI uses NsizeLogoW for the vertical push.
                ev.Graphics.DrawImage(logoImg, Corextmp, Corey, NsizeLogoH, NsizeLogoW)
            End Using
        End If

        Corey += DAESPECI

        ev.Graphics.DrawString(NombreEmpresa.ToString, cabeza, Brushes.DarkBlue,
                               Corex + CorrecX, Corey)
        ' Font heights are Single. Adding them to the Integer Corey rounds after every step.
        Corey += cabeza.GetHeight(ev.Graphics)

        ev.Graphics.DrawString((IDpais.ToString & " " & RifEmpresa.ToString), s_tit5, Brushes.Black,
                               Corex + CorrecX, Corey)
        Corey += s_tit5.GetHeight(ev.Graphics) + 3

        ' The rule ends at this X, and the date and page number use it as their right edge through
        ' the Far alignment.
        Dim ancho As Integer = (ev.MarginBounds.Width + 160 - DCorrecX)
        ev.Graphics.DrawLine(Pens.Blue, Corex + CorrecX, Corey, ancho, Corey)
        Corey += 1
        s_tit5 = CambiarFuente(s_tit5, New Font("Arial", 6, FontStyle.Regular))
        ev.Graphics.DrawString(DirEmpresa.ToString, s_tit5, Brushes.Black,
                               Corex + CorrecX, Corey)
        Corey += s_tit5.GetHeight(ev.Graphics) + 1
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, s_tit5, Brushes.Black,
                               Corex + CorrecX, Corey)
        ' The extra line appears only when the text is longer than one character. Otherwise the
        ' date shares the telephone row.
        If mensajeOtro.ToString.Length > 1 Then
            Corey += s_tit5.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(mensajeOtro.ToString, s_tit5, Brushes.Black,
                               Corex + CorrecX, Corey)
        End If

        s_tit5 = CambiarFuente(s_tit5, New Font("Arial", 8, FontStyle.Regular))

        ' Corey has not moved since the last left-hand line, so the date prints on that same row,
        ' right-aligned at ancho.
        ev.Graphics.DrawString("Fecha: " & Main.lblfecaja.Text, s_tit5, Brushes.Black,
                 ancho, Corey, drawFormat)

        Corey += s_tit5.GetHeight(ev.Graphics)

        s_tit5 = CambiarFuente(s_tit5, New Font("Arial", 9, FontStyle.Bold))
        ev.Graphics.DrawString("Pagina: " & LaPagina, s_tit5, Brushes.Black,
                               ancho, Corey, drawFormat)
        Corey += s_tit5.GetHeight(ev.Graphics)
        cabeza.Dispose() : s_tit5.Dispose()
        drawFormat.Dispose() : drawFormat1.Dispose() : drawFormat3.Dispose()
        Return Corey
    End Function


    ''' <summary>
    ''' Draws a plain receipt header at X = 0, clipping each field to isizes characters and moving
    ''' down by tam_espaciado per line. Only the name and the address can take a second line.
    ''' </summary>
    Friend Function TituloReportesTicket(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal corey As Integer, _
                                        ByVal corex As Integer, ByVal isizes As Integer, ByVal tam_espaciado As Integer) As Integer
        Dim fuente_ticket_normal1 As String = "Arial"

        Dim s_tit51 As New Font(fuente_ticket_normal1, 8, FontStyle.Regular)

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, isizes), s_tit51, Brushes.Black, 0, corey)
        ' The second line holds characters isizes+1 to 2×isizes. With isizes 30, a 70-character
        ' name prints characters 1–30 and 31–60, and characters 61–70 are dropped.
        If NombreEmpresa.ToString.Length > isizes Then
            corey += tam_espaciado
            ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(NombreEmpresa.ToString, isizes + 1, isizes), s_tit51, Brushes.Black, 0, corey)
        End If
        corey += tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & ": " & RifEmpresa.ToString, isizes), s_tit51, Brushes.Black, 0, corey)
        corey += tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, isizes), s_tit51, Brushes.Black, 0, corey)
        If DirEmpresa.ToString.Length > isizes Then
            corey += tam_espaciado
            ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(DirEmpresa.ToString, isizes + 1, isizes), s_tit51, Brushes.Black, 0, corey)
        End If
        corey += tam_espaciado
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, isizes), s_tit51, Brushes.Black, 0, corey)
        corey += tam_espaciado
        If mensajeOtro.Length > 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeOtro.ToString, isizes), s_tit51, Brushes.Black, 0, corey)
            corey += tam_espaciado
        End If

        ' Fixed 10-unit gap after the header, added before the Y is returned.
        corey += 10
        s_tit51.Dispose()

        Return corey
    End Function

    ''' <summary>
    ''' Draws a centred receipt header across tam_ancho pixels, with an optional 130×130 logo above
    ''' it, and returns the Y below the header.
    ''' </summary>
    Friend Function TituloReportesTicket_Best(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, _
                                   ByVal corey As Integer, ByVal corex As Integer, ByVal isizes As Integer, _
                                   ByVal tam_ancho As Integer, ByVal siIMprimeLogo As Byte) As Integer
        Dim Cabeza As New Font("Arial", 10, FontStyle.Bold)
        Dim S_tit5 As New Font("Arial", 8, FontStyle.Bold)
        Dim drawFormat As New StringFormat()
        Dim drawFormat1 As New StringFormat(StringFormatFlags.NoClip)
        Dim drawFormat3 As New StringFormat(StringFormatFlags.NoClip)

        drawFormat1.Alignment = StringAlignment.Center
        drawFormat3.Alignment = StringAlignment.Near
        drawFormat.Alignment = StringAlignment.Far

        Dim rect As Rectangle

        Dim ancho As Integer
        Dim x_logo As Integer

        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") And _
           siIMprimeLogo = 1 Then
            ' Centres the fixed 130-wide logo: with tam_ancho 280, x_logo = 140 - 65 = 75. The
            ' text then starts 140 lower, which leaves a 10-unit gap under the logo.
            x_logo = (tam_ancho / 2) - 65
            Using logoImg As Drawing.Image = Drawing.Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                ev.Graphics.DrawImage(logoImg, x_logo, corey, 130, 130)
            End Using
            corey += 140
        End If

        ' Each field is drawn into a rectangle one line tall and tam_ancho wide with centred
        ' alignment.
        rect = New Rectangle(corex, corey, tam_ancho, (Cabeza.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(NombreEmpresa.ToString, Cabeza, Brushes.Black, rect, drawFormat1)

        corey += Cabeza.GetHeight(ev.Graphics)
        rect = New Rectangle(corex, corey, tam_ancho, (Cabeza.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString((IDpais.ToString & " " & RifEmpresa.ToString), Cabeza, Brushes.Black, rect, drawFormat1)
        corey += Cabeza.GetHeight(ev.Graphics) + 2

        ancho = tam_ancho

        ev.Graphics.DrawLine(Pens.Blue, corex, corey, ancho, corey)
        corey += 1

        S_tit5 = CambiarFuente(S_tit5, New Font("Arial", 8, FontStyle.Regular))
        rect = New Rectangle(corex, corey, tam_ancho, (S_tit5.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString(DirEmpresa.ToString, S_tit5, Brushes.Black, rect, drawFormat1)

        corey += S_tit5.GetHeight(ev.Graphics) + 2
        rect = New Rectangle(corex, corey, tam_ancho, (S_tit5.GetHeight(ev.Graphics)))
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, S_tit5, Brushes.Black, rect, drawFormat1)
        corey += S_tit5.GetHeight(ev.Graphics)
        Dim cont As Integer
        Dim aux As Integer
        Dim cont_fin As Integer
        ' Estimates how many lines the message needs. A line is counted each time aux reaches
        ' isizes, which happens every isizes+1 characters, plus one at the end and one more after
        ' the loop. With isizes 40, a 10-character message gives 2 and an 85-character one gives
        ' 4.
        If mensajeOtro.Length > 1 Then
            For cont = 0 To Len(mensajeOtro.ToString)
                If aux = isizes Or cont = mensajeOtro.ToString.Length Then
                    cont_fin += 1
                    aux = 0
                Else
                    aux += 1
                End If
            Next
            cont_fin += 1

            ' The rectangle height comes from that count. Centred text wraps inside it, and Y
            ' advances by the same height.
            rect = New Rectangle(corex, corey, tam_ancho, cont_fin * (S_tit5.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeOtro.ToString, S_tit5, Brushes.Black, rect, drawFormat1)
            corey += cont_fin * S_tit5.GetHeight(ev.Graphics)
        End If
        corey += S_tit5.GetHeight(ev.Graphics)
        Cabeza.Dispose() : S_tit5.Dispose()
        drawFormat.Dispose() : drawFormat1.Dispose() : drawFormat3.Dispose()

        Return corey
    End Function


    ''' <summary>
    ''' Prints one page to the printer named nombreprinter. Returns True when Print() completes and
    ''' False when any exception is raised, for example for an unknown printer name.
    ''' </summary>
    Friend Function GavetaByPrinter(ByVal nombreprinter As String) As Boolean
        Dim LaImpresoraG As New PrintDocument
        Try
            AddHandler LaImpresoraG.PrintPage, AddressOf Gaveta_Secuences
            LaImpresoraG.DefaultPageSettings.PrinterSettings.PrinterName = nombreprinter
            ' StandardPrintController prints without the progress dialog that WinForms shows by
            ' default.
            LaImpresoraG.PrintController = New System.Drawing.Printing.StandardPrintController
            LaImpresoraG.Print()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Draws the two fixed control-character strings as text at the page origin, one over the
    ''' other, and ends the job after that page.
    ''' </summary>
    Private Sub Gaveta_Secuences(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Secuencia1 As String = Chr(29) & "" & Chr(97) & Chr(1) & Chr(27) & _
                                   Chr(112) & Chr(48)
        Dim SecuenciaCorte As String = vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & _
                          Chr(29) & "V" & Chr(49) & Chr(12)


        Using f As New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString(Secuencia1, f, Brushes.Black, 0, 0)
            ev.Graphics.DrawString(SecuenciaCorte, f, Brushes.Black, 0, 0)
        End Using
        ev.HasMorePages = False

    End Sub

    ''' <summary>
    ''' Builds a one-line note with the total, the optional taxable base and tax, the exempt amount
    ''' and the IGTF amounts, and the exchange rate used. Parts whose amount is 0 or less are left
    ''' out. It updates the shared LocalVmoneda1.
    ''' </summary>
    Private Function ColetillaTasaCambio(ByVal NmontoTotal As Double, ByVal NBasesA As Double, ByVal NtaxA As Double,
                                         ByVal Nexento As Double, ByVal Nigtf As Double) As String
        Dim linea As String = ""
        Dim cadena As String = ""
        Dim Ncomvto As String = ""
        ' The literal "BCV " is put in front of the rate label only when MyCodeCountry is 862.
        If MyCodeCountry = 862 Then Ncomvto = "BCV "
        ' When MonedaSe differs from Mone, the rate is always fetched again for MonedaSe, and the
        ' amounts are printed as passed, labelled in Mone.
        If MonedaSe.ToString <> Mone.ToString Then
            LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(MonedaSe.ToString)

            If NBasesA > 0 Then
                cadena &= " (B.I. " & My_Formati(NBasesA, decTot, 1) & " - " & IVApais.ToString & " " & _
                    My_Formati(NtaxA, decTot, 1) & ") "
            End If
            If Nexento > 0 Then
                cadena &= " (Exento " & My_Formati(Nexento, decTot, 1) & ") "
            End If
            If Nigtf > 0 Then
                cadena &= " (IGTF " & My_Formati(Nigtf, decTot, 1) & ") "
            End If

            linea = "Total en " & Mone.ToString & " " & _
                            My_Formati(NmontoTotal, decTot, 1) & cadena & ", Calculado a Tasa " & Ncomvto & _
                            Mone.ToString & " " & My_Formati(LocalVmoneda1, decTot, 1) & _
                            " Por " & MonedaSe.ToString

        Else
            ' In this branch a rate left non-zero by an earlier call is reused. It is only fetched
            ' for Monex1 when it is still 0. Every amount goes through LTmonedaCH with that rate
            ' and is labelled in Monex1.
            If LocalVmoneda1 = 0 Then
                LocalVmoneda1 = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            End If

            If NBasesA > 0 Then
                cadena &= " (B.I. " & _
                    My_Formati(LTmonedaCH(LocalVmoneda1, NBasesA, Monex1.ToString), decTot, 1) & _
                    " - " & IVApais.ToString & " " & _
                    My_Formati(LTmonedaCH(LocalVmoneda1, NtaxA, Monex1.ToString), decTot, 1) & ") "
            End If

            If Nexento > 0 Then
                cadena &= " (Exento " & My_Formati(LTmonedaCH(LocalVmoneda1, Nexento, Monex1.ToString), decTot, 1) & ") "
            End If


            If Nigtf > 0 Then
                cadena &= " (IGTF " & My_Formati(LTmonedaCH(LocalVmoneda1, Nigtf, Monex1.ToString), decTot, 1) & ") "
            End If

            linea = "Total en " & Monex1.ToString & " " & _
                            My_Formati(LTmonedaCH(LocalVmoneda1, NmontoTotal, Monex1.ToString), decTot, 1) & cadena & ", Calculado a Tasa " & _
                            Ncomvto & Mone.ToString & " " & My_Formati(LocalVmoneda1, decTot, 1) & _
                            " Por " & Monex1.ToString
        End If

        Return linea
    End Function

    ''' <summary>
    ''' Shows the printer dialog and, on OK, prints the X/Z report in the chosen layout. The
    ''' function ends without a Return when the dialog is cancelled or an exception is shown, so it
    ''' gives the default False.
    ''' </summary>
    Public Function ReporteXoZ(ByVal TipodePrintin As String, ByVal VeroImprimir As Boolean) As Boolean
        Dim LaImpresora As New PrintDocument
        Try
            Dim Page_Settings As New PageSettings
            Dim p As New PrintPreviewDialog
            Dim dlgSettings As New PrintDialog
            dlgSettings.UseEXDialog = True
            LaImpresora.DefaultPageSettings = Page_Settings
            dlgSettings.Document = LaImpresora
            Dim result As DialogResult = dlgSettings.ShowDialog()

            If (result = DialogResult.OK) Then

                ' tipoTicket 0 selects the wider layout and 1 the narrower one. Unknown names
                ' attach the Best handler and leave tipoTicket at its current value.
                If TipodePrintin = "Ticket" Then
                    tipoTicket = 0
                    AddHandler LaImpresora.PrintPage, AddressOf PrXZLocalReportBest
                ElseIf TipodePrintin = "Ticket Mini" Then
                    tipoTicket = 1
                    AddHandler LaImpresora.PrintPage, AddressOf PrXZLocalReportBest
                ElseIf TipodePrintin = "Ticket SF 40" Then
                    tipoTicket = 0
                    AddHandler LaImpresora.PrintPage, AddressOf PrXZLocalReportSF
                ElseIf TipodePrintin = "Ticket SF 30" Then
                    tipoTicket = 1
                    AddHandler LaImpresora.PrintPage, AddressOf PrXZLocalReportSF
                Else
                    AddHandler LaImpresora.PrintPage, AddressOf PrXZLocalReportBest
                End If

                LaImpresora.PrintController = New System.Drawing.Printing.StandardPrintController
                LaImpresora.Print()
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Prints the X/Z report in fixed-spacing text: 13 units per line, 40 or 30 characters wide
    ''' according to tipoTicket, starting at Y = 40.
    ''' </summary>
    Private Sub PrXZLocalReportSF(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim RegistrosImpresos As Integer

        Dim fuente_ticket_normal1 As String = "Arial"

        Dim S_tit5 As New Font(fuente_ticket_normal1, 8, FontStyle.Bold)

        Dim tam_espacio As Integer = 13
        Dim tam_ancho As Short = 40


        If tipoTicket = 0 Then
            tam_ancho = 40
        Else
            tam_ancho = 30
        End If

        ' Cory is a shared field, not a local, so its value after printing stays visible to the
        ' rest of the class.
        Cory = 40
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, tam_ancho), S_tit5, Brushes.Blue, 0, Cory)
        Cory += tam_espacio
        S_tit5 = CambiarFuente(S_tit5, New Font("Arial", 7, FontStyle.Regular))
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & ": " & RifEmpresa.ToString, tam_ancho), S_tit5, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, tam_ancho), S_tit5, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, tam_ancho), S_tit5, Brushes.Black, 0, Cory)
        Cory += tam_espacio

        S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 8, FontStyle.Regular))

        ev.Graphics.DrawString(" " & Main.lblfecaja.Text, S_tit5, Brushes.Black, 0, Cory)
        Cory += tam_espacio


        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.StrDup(tam_ancho, "-"), tam_ancho), S_tit5, Brushes.Black, 0, Cory)
        Cory += tam_espacio

        For RegistrosImpresos = 0 To Lreports.Dbh.Rows.Count - 1
            ' A first cell starting with "***" is a heading. It prints from character 4 in bold on
            ' one row with no value. Other rows take two lines: the label, then the value.
            If Microsoft.VisualBasic.Left(CStr(Lreports.Dbh(0, RegistrosImpresos).Value), 3) = "***" Then
                S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 9, FontStyle.Bold))
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(CStr(Lreports.Dbh(0, RegistrosImpresos).Value), 4, tam_ancho), S_tit5, Brushes.Black, 0, Cory)
                S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 8, FontStyle.Regular))
            Else
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CStr(Lreports.Dbh(0, RegistrosImpresos).Value), tam_ancho), S_tit5, Brushes.Black, 0, Cory)
                Cory += tam_espacio
                ' The value is right-aligned by padding. Right(19 spaces & value, 20) gives a
                ' 20-character field after tam_ancho - 21 spaces and one space, so the line is 40
                ' characters wide at tam_ancho 40 and 30 at tam_ancho 30. Values longer than 20
                ' characters keep their last 20.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Space(tam_ancho - 21), tam_ancho - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & Lreports.Dbh(1, RegistrosImpresos).Value, 20), S_tit5, Brushes.Black, 0, Cory)
            End If
            Cory += tam_espacio

        Next

        ' Lreports is closed and disposed here. Since HasMorePages is always False, every row goes
        ' on this one page and there is no later page that would read it again.
        Lreports.Close()
        Lreports.Dispose()
        Cory += tam_espacio
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Microsoft.VisualBasic.StrDup(tam_ancho, "-"), tam_ancho), S_tit5, Brushes.Black, 0, Cory)
        ev.Graphics.DrawString("-", S_tit5, Brushes.Black, 0, Cory)
        Cory += tam_espacio
        S_tit5.Dispose()
        ev.HasMorePages = False
    End Sub


    ''' <summary>
    ''' Prints the X/Z report with proportional spacing, using a centred header from
    ''' TituloReportesTicket_Best. The layout is 280 or 190 pixels wide and 40 or 30 characters
    ''' according to tipoTicket.
    ''' </summary>
    Private Sub PrXZLocalReportBest(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim RegistrosImpresos As Integer

        Dim fuente_ticket_normal1 As String = "Arial"

        Dim S_tit5 As New Font(fuente_ticket_normal1, 8, FontStyle.Bold)
        Dim drawFormat As New StringFormat()
        Dim drawFormat1 As New StringFormat(StringFormatFlags.NoClip)
        Dim drawFormat3 As New StringFormat(StringFormatFlags.NoClip)

        drawFormat1.Alignment = StringAlignment.Center
        drawFormat3.Alignment = StringAlignment.Near
        drawFormat.Alignment = StringAlignment.Far


        ' The top margin is Plt_Opciones(17) times 20. Plt_Opciones(44) goes through Val and is
        ' used as the logo flag, so only a value of 1 prints the logo.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        Dim tam_ancho As Integer = 40
        Dim x_final1 As Integer = 280

        If tipoTicket = 0 Then
            x_final1 = 280
            tam_ancho = 40
        Else
            x_final1 = 190
            tam_ancho = 30
        End If

        Cory = TituloReportesTicket_Best(ev, Cory, CorX, tam_ancho, (x_final1), Val(Plt_Opciones(44)))

        S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 9, FontStyle.Bold))

        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Main.lblfecaja.Text, tam_ancho), S_tit5,
                               Brushes.Black, x_final1, Cory, drawFormat)

        Cory += S_tit5.GetHeight(ev.Graphics) + 2
        S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 8, FontStyle.Regular))
        ' The rectangle is only 5 high, but NoClip lets the centred "=" line show in full. It has
        ' twice tam_antho characters and can run wider than x_final1.
        Dim rect1 As New Rectangle(0, Cory, x_final1, 5)
        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(tam_ancho * 2, "="), S_tit5, Brushes.Black, rect1, drawFormat1)
        Cory += S_tit5.GetHeight(ev.Graphics)

        For RegistrosImpresos = 0 To Lreports.Dbh.Rows.Count - 1

            If Microsoft.VisualBasic.Left(CStr(Lreports.Dbh(0, RegistrosImpresos).Value), 3) = "***" Then
                S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 9, FontStyle.Bold))
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(CStr(Lreports.Dbh(0, RegistrosImpresos).Value), 4, tam_ancho), S_tit5, Brushes.Black, 0, Cory)
                S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 8, FontStyle.Regular))
            Else
                ' A normal row draws its label in 7 point at X = 0. It then moves down one 7-point
                ' line and right-aligns the value at x_final1 in 8 point.
                S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 7, FontStyle.Regular))
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CStr(Lreports.Dbh(0, RegistrosImpresos).Value), tam_ancho), S_tit5, Brushes.Black, 0, Cory)
                Cory += S_tit5.GetHeight(ev.Graphics)
                S_tit5 = CambiarFuente(S_tit5, New Font(fuente_ticket_normal1, 8, FontStyle.Regular))
                ev.Graphics.DrawString(CStr(Lreports.Dbh(1, RegistrosImpresos).Value), S_tit5, Brushes.Black, x_final1, Cory, drawFormat)
            End If

            ' Every row, heading or not, ends with one more line of the current 8-point font.
            Cory += S_tit5.GetHeight(ev.Graphics)

        Next

        Lreports.Close()
        Lreports.Dispose()
        Cory += S_tit5.GetHeight(ev.Graphics)

        rect1 = New Rectangle(0, Cory, x_final1, 5)
        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(tam_ancho * 2, "="), S_tit5, Brushes.Black, rect1, drawFormat1)
        ' The final "-" is placed five line heights below the closing rule, as the last mark on
        ' the page.
        Cory += S_tit5.GetHeight(ev.Graphics) * 5
        ev.Graphics.DrawString("-", S_tit5, Brushes.Black, 0, Cory)
        S_tit5.Dispose()
        drawFormat.Dispose() : drawFormat1.Dispose() : drawFormat3.Dispose()
        ev.HasMorePages = False
    End Sub

End Class

''' <summary>
''' Fixed Spanish label texts for a receipt, one read-only field per label. Each text ends with a
''' space, so a value appended directly is separated from its label.
''' </summary>
Class ReciboDatos

    Public ReadOnly reciboNro As String = "Recibo Nro. "
    Public ReadOnly concepto As String = "Concepto "
    Public ReadOnly nombre As String = "Nombre "
    Public ReadOnly rifCedula As String = "Identificación "
    Public ReadOnly id As String = "Id "
    Public ReadOnly fechaEmite As String = "Fecha de Emisión "
    Public ReadOnly fechaInicio As String = "Fecha de Inicio "
    Public ReadOnly horaEmite As String = "Hora de Emisión "
    Public ReadOnly numeroDocumento As String = "Numero de Documento "
    Public ReadOnly estationNombre As String = "Estación "
    Public ReadOnly usuarioNombre As String = "Usuario "
    Public ReadOnly totalDeudaInicial As String = "Total Deuda Inicial "
    Public ReadOnly totalPagosPrevios As String = "Total Pagos anteriores "
    Public ReadOnly totalDeuda As String = "Total Deuda Aproximada "
    Public ReadOnly monedaDoc As String = "Moneda "
    Public ReadOnly tasaCambioMoneda As String = "Tasa de Cambio "
    Public ReadOnly totalRecibo As String = "Total Documento "
    Public ReadOnly titulodeMediosPagosCobros As String = "Medios de Pago / Cobros Vinculados "
    Public ReadOnly ambitoDocumento As String = "Documentos involucrados "


End Class
