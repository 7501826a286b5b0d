' Prints an order ticket for one order through System.Drawing.Printing. PrintComandas copies its
' arguments into class-level fields and StringBuilders, picks a PrintPage handler from TipModelCMD
' and prints. CommandAFull reads those fields and the rows of the grid objtt as the page is drawn.
' Print raises PrintPage before it returns, so every field must be filled before Print is called,
' and the handler sees only the values from the current call.
Imports System.Data.SqlClient
Imports System.Text
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports System.Drawing

Partial Public Class Facturacion

    ''' <summary>
    ''' Returns "1|" followed by the sequence number on success, or "0|Error" after showing and
    ''' logging the exception. A SinAumentarNumero of 0 takes a new number with
    ''' AumentarNumbers("o"c); any other value is reused as the sequence number.
    ''' EtipoProcesarOAnular True prints lines to prepare and False prints lines to cancel.
    ''' </summary>
    Friend Function PrintComandas(ByVal SinAumentarNumero As Integer, ByVal ImpresoraAsignada As String, _
                                  ByVal numerocmd As Int16, ByVal Obji As Object, ByVal ffecha As String, _
                                  ByVal hhora As String, ByVal tipolugar As String, ByVal NroDocInterno As String, _
                                  ByVal nummesa As String, ByVal nclinte As String, ByVal nmesonero As String, _
                                  ByVal NombreArea As String, ByVal EtipoProcesarOAnular As Boolean, _
                                  ByVal NroComanda As String, ByVal NroTelefCliente As String) As String
        Dim prtDialog As New PrintDialog()
        Dim PrntDocum As New PrintDocument
        Dim RegX As Boolean = False
        Try
            ' Only grid rows whose column 10 equals this value are printed by the handler.
            aleCMD = numerocmd
            ' RegX records that the number was taken in this call, so the Catch block rolls back
            ' only a number this call took.
            If SinAumentarNumero = 0 Then
                NlocalDoc1 = AumentarNumbers("o"c)
                RegX = True
            Else
                NlocalDoc1 = SinAumentarNumero
            End If
            Cond_pago1 = EtipoProcesarOAnular
            objtt = Obji
            ' Each StringBuilder is cleared with Length = 0 before the append, so values from the
            ' previous ticket never carry over.
            FechaEmite1.Length = 0
            FechaEmite1.Append(ffecha)
            FechaVence1.Length = 0
            FechaVence1.Append(hhora)
            cajasbulticos1.Length = 0
            cajasbulticos1.Append(tipolugar)
            cii1.Length = 0
            cii1.Append(NroDocInterno)
            diri1.Length = 0
            diri1.Append(nummesa)
            tili1.Length = 0
            tili1.Append(NroTelefCliente)
            clinti1.Length = 0
            Dim demostrativo As String = ""
            ' When this holds, the customer line gets a "DEMO " prefix, for example "DEMO JUAN"
            ' for nclinte "juan".
            If Not Ltrue And LdemoX <> 2 Then
                demostrativo = "DEMO "
            End If
            clinti1.Append(demostrativo + nclinte.ToUpper())

            Transportes1.Length = 0
            ' The footer always starts with "Print by ", so the handler's non-empty check on this
            ' builder passes for tickets printed from here.
            Transportes1.Append("Print by " + NroComanda)

            Vendedor1.Length = 0
            Vendedor1.Append(nmesonero)

            icorreo1.Length = 0
            icorreo1.Append(NombreArea)

            ' Layouts ending in "30" set tipoTicket 1, a 30-character line. The others set 0, a
            ' 40-character line. Any unmatched layout name falls back to CommandAFull with 40
            ' characters.
            If TipModelCMD.ToString() = "Mini sin Formato 30" Then
                tipoTicket = 1
                AddHandler PrntDocum.PrintPage, AddressOf CommandAMinis
            ElseIf TipModelCMD.ToString() = "Mini sin Formato 40" Then
                tipoTicket = 0
                AddHandler PrntDocum.PrintPage, AddressOf CommandAMinis
            ElseIf TipModelCMD.ToString() = "Media sin Formato 30" Then
                tipoTicket = 1
                AddHandler PrntDocum.PrintPage, AddressOf CommandAMedia
            ElseIf TipModelCMD.ToString() = "Media sin Formato 40" Then
                tipoTicket = 0
                AddHandler PrntDocum.PrintPage, AddressOf CommandAMedia
            ElseIf TipModelCMD.ToString() = "Full con Formato 30" Then
                tipoTicket = 1
                AddHandler PrntDocum.PrintPage, AddressOf CommandAFull
            Else
                tipoTicket = 0
                AddHandler PrntDocum.PrintPage, AddressOf CommandAFull
            End If

            ' If ValPrinter rejects the name, the document keeps the default printer.
            If ValPrinter(ImpresoraAsignada) Then
                PrntDocum.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If
            ' StandardPrintController prints without the status dialog that PrintDocument shows by
            ' default.
            PrntDocum.PrintController = New Printing.StandardPrintController()
            PrntDocum.Print()
            ' Reached only after Print returns without an exception.
            PrintComandas = "1|" & NlocalDoc1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error al imprimir Comanda")
            Errores_locales("Err Comanda", ex.Message, "Error al imprimir Comanda")
            ' Returns the number taken by AumentarNumbers, so a failed print uses up no sequence
            ' number.
            If RegX Then
                DisminuirNumbers("o"c)
            End If
            PrintComandas = "0|Error"

        End Try
    End Function
    ''' <summary>
    ''' Draws the whole ticket on one page. Cory is the vertical cursor, moved down by ffsi for each
    ''' line. The header comes from the fields set by PrintComandas, and the items come from the
    ''' objtt rows that match the current order number and mode.
    ''' </summary>
    Private Sub CommandAFull(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Draw As New StringFormat()
        Dim Pord As New StringFormat(StringFormatFlags.NoClip)
        Dim ffsi As Integer = 15
        Dim CHaracter As Short = 40
        Dim TamLetra() As Integer
        ReDim TamLetra(2)
        ' tipoTicket 0 gives 40 characters, a 15-unit line step and 12 bold or 10 regular fonts.
        ' tipoTicket 1 gives 30 characters, a 10-unit step and 10 or 8.
        If tipoTicket = 0 Then
            CHaracter = 40
            ffsi = 15
            TamLetra(0) = 12
            TamLetra(1) = 10
        ElseIf tipoTicket = 1 Then
            CHaracter = 30
            ffsi = 10
            TamLetra(0) = 10
            TamLetra(1) = 8
        End If

        Dim fuentetype As String = "Arial"
        Dim penFont As New Font(fuentetype, TamLetra(1), FontStyle.Regular)

        ' The cursor restarts at the first line step, whatever value Cory held before.
        Cory = ffsi
        ev.Graphics.DrawString("SECUENCIA # " & NlocalDoc1, penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        ev.Graphics.DrawString("Area: " + icorreo1.ToString().ToUpper(), penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(0), FontStyle.Bold))

        Dim tipo As String
        tipo = "PREPARAR ESTA ORDEN "
        ' Cond_pago1 False, set from EtipoProcesarOAnular, turns the ticket into a cancellation.
        If Cond_pago1 = False Then
            tipo = "ANULAR ESTA ORDEN ****"
        End If
        ev.Graphics.DrawString(tipo, penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        Cory += ffsi
        penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Regular))

        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString() + "   Hora: " + FechaVence1.ToString(), penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(0), FontStyle.Bold))

        ev.Graphics.DrawString("Documento Interno: " + cii1.ToString(), penFont, Brushes.Black, CorX, Cory)

        penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Regular))

        Cory += ffsi + 2
        ev.Graphics.DrawString("#: ID UNICO: " + ventas.LblPedido.Text, penFont, Brushes.Black, CorX, Cory)

        penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Regular))

        Cory += ffsi + 2
        ' A table value of "0" prints only the place type, for example "LLEVAR". Otherwise the
        ' table follows it, as in "MESA  5".
        If diri1.ToString() = "0" Then
            ev.Graphics.DrawString(cajasbulticos1.ToString(), penFont, Brushes.Black, CorX, Cory)
        Else
            ev.Graphics.DrawString(cajasbulticos1.ToString() + "  " + diri1.ToString(), penFont, Brushes.Black, CorX, Cory)
        End If


        Cory += ffsi
        ev.Graphics.DrawString("Equipo: " + YoSoy, penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        ev.Graphics.DrawString("Cliente: " + clinti1.ToString(), penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        ' The phone, waiter and operator lines are optional, and Cory moves down only when one of
        ' them is drawn, so no blank gaps are left.
        If tili1.ToString() <> "" Then
            ev.Graphics.DrawString("Telefono: " + tili1.ToString(), penFont, Brushes.Black, CorX, Cory)
            Cory += ffsi
        End If


        If Vendedor1.ToString() <> "" Then
            ev.Graphics.DrawString(MesoneroName.ToString() + ": " + Vendedor1.ToString(), penFont, Brushes.Black, CorX, Cory)
            Cory += ffsi
        End If

        ' In VB, a string compared with Nothing is equal when empty, so an empty operator name
        ' also skips this line. Longer text is cut to the line width.
        If OperadorDiariodeTurno <> Nothing Then

            ev.Graphics.DrawString(Strings.Left("Operador: " + OperadorDiariodeTurno, CHaracter), penFont, Brushes.Black, CorX, Cory)

            Cory += ffsi
        End If

        ' The dashed rules are exactly CHaracter wide, so they span the full ticket width.
        ev.Graphics.DrawString(StrDup(CHaracter, "-"), penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        ev.Graphics.DrawString("Cant.  Productos a Preparar", penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        ev.Graphics.DrawString(StrDup(CHaracter, "-"), penFont, Brushes.Black, CorX, Cory)

        Cory += ffsi
        penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Bold))
        Dim imp As Boolean
        Dim i2 As Int16
        Dim x As Byte = 0
        Dim y As Byte = 0
        Dim z As Byte = 0
        For i2 = 0 To objtt.RowCount - 1
            imp = False

            ' In cancel mode, only rows marked "i" in column 11 are printed. In prepare mode, only
            ' unmarked rows are printed. Either way, column 10 must be non-zero.
            If Cond_pago1 = False Then
                If Val(objtt.Item(10, i2).Value) <> 0 And objtt.Item(11, i2).Value = "i" Then
                    imp = True
                End If
            Else
                If Val(objtt.Item(10, i2).Value) <> 0 And objtt.Item(11, i2).Value <> "i" Then
                    imp = True
                End If
            End If

            If imp Then
                If Val(objtt.Item(10, i2).Value) = aleCMD Then

                    ' Column 16 values 3, 2 and 1 each print their dispatch heading once per
                    ' ticket, tracked by x, y and z. The headings use fonts 6, 4 and 2 points
                    ' larger, and the cursor moves down by the same extra amount.
                    If Val(objtt.Item(16, i2).Value) = 3 Then
                        If x = 0 Then
                            fuentetype = "Arial"
                            penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1) + 6, FontStyle.Bold))
                            ev.Graphics.DrawString("DESPACHAR PRIMERO", penFont, Brushes.Black, CorX, Cory)
                            x += 1
                            Cory += ffsi + 6

                        End If
                    ElseIf Val(objtt.Item(16, i2).Value) = 2 Then
                        If y = 0 Then
                            fuentetype = "Arial"
                            penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1) + 4, FontStyle.Bold))
                            ev.Graphics.DrawString("DESPACHAR DE SEGUNDO", penFont, Brushes.Black, CorX, Cory)
                            Cory += ffsi + 4
                            y += 1
                        End If
                    ElseIf Val(objtt.Item(16, i2).Value) = 1 Then
                        If z = 0 Then
                            fuentetype = "Arial"
                            penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1) + 2, FontStyle.Bold))
                            ev.Graphics.DrawString("DESPACHAR DE ULTIMO", penFont, Brushes.Black, CorX, Cory)
                            Cory += ffsi + 2
                            z += 1
                        End If
                    End If
                    fuentetype = "Arial"
                    penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Bold))
                    Dim CadeticComanda As String

                    ' The quantity is right-aligned to five characters, followed by column 1 in
                    ' parentheses and column 2. For example, 2, "A1" and "Pizza" give "    2  (A1)
                    ' -Pizza".
                    CadeticComanda = Strings.Right(Space(5) & objtt.Item(0, i2).Value, 5) & "  (" & objtt.Item(1, i2).Value & ") -" & objtt.Item(2, i2).Value

                    Dim i As Object
                    Dim s As String
                    i = 0
                    ' Wraps the item line into CHaracter-sized pieces, each trimmed. A
                    ' 45-character line at width 30 prints characters 1–30, then 31–45, and i
                    ' stops at 60.
                    Do Until i >= CadeticComanda.Length
                        s = Trim(Mid$(CadeticComanda, i + 1, CHaracter))
                        ev.Graphics.DrawString(s, penFont, Brushes.Black, CorX, Cory)
                        Cory += ffsi
                        i += CHaracter
                    Loop

                    ' Columns 12 to 14 hold "code|text" modifiers, printed as "  *** (code)text"
                    ' cut to the line width. A value whose first part is empty prints nothing.
                    If objtt.Item(12, i2).Value <> "" Then
                        Dim DesCmd As String() = New String(5) {}
                        DesCmd = Split(objtt.Item(12, i2).Value, "|")
                        If DesCmd(0) <> "" Then
                            Cory += ffsi
                            fuentetype = "Arial"
                            penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Regular))
                            ev.Graphics.DrawString("  *** " + Strings.Left("(" & DesCmd(0) & ")" & DesCmd(1), CHaracter), penFont, Brushes.Black, CorX, Cory)
                        End If
                    End If

                    If objtt.Item(13, i2).Value <> "" Then
                        Dim DesCmd As String() = New String(5) {}
                        DesCmd = Split(objtt.Item(13, i2).Value, "|")
                        If DesCmd(0) <> "" Then
                            Cory += ffsi
                            fuentetype = "Arial"
                            penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Regular))
                            ev.Graphics.DrawString("  *** " + Strings.Left("(" & DesCmd(0) & ")" & DesCmd(1), CHaracter), penFont, Brushes.Black, CorX, Cory)
                        End If
                    End If

                    If objtt.Item(14, i2).Value <> "" Then
                        Dim DesCmd As String() = New String(5) {}
                        DesCmd = Split(objtt.Item(14, i2).Value, "|")
                        If DesCmd(0) <> "" Then
                            Cory += ffsi
                            fuentetype = "Arial"
                            penFont = CambiarFuente(penFont, New Font(fuentetype, TamLetra(1), FontStyle.Regular))
                            ev.Graphics.DrawString("  *** " + Strings.Left("(" & DesCmd(0) & ")" & DesCmd(1), CHaracter), penFont, Brushes.Black, CorX, Cory)
                        End If
                    End If
                    ' The note is framed as "<¡- note-!>" and split into CHaracter-wide lines. A
                    ' 25-character note becomes 32 characters, which is 2 lines at width 30.
                    If objtt.Item(15, i2).Value <> "" Then
                        Dim nota As String = "<¡- " & objtt.Item(15, i2).Value & "-!>"
                        Dim largo As Integer = Len(nota)
                        Dim cor As Integer = 0
                        Do
                            Cory += ffsi
                            ev.Graphics.DrawString(Mid$(nota, cor + 1, CHaracter), penFont, Brushes.Black, CorX, Cory)
                            cor += CHaracter
                        Loop Until cor >= largo
                    End If

                    ' Leaves one blank step after each printed item.
                    Cory += ffsi
                End If
            End If
        Next
        ev.Graphics.DrawString(StrDup(CHaracter, "-"), penFont, Brushes.Black, CorX, Cory)

        Cory += (ffsi)
        ' The footer uses a 6-point font, followed by a fixed 20-unit gap.
        If Transportes1.ToString() <> "" Then
            penFont = CambiarFuente(penFont, New Font(fuentetype, 6, FontStyle.Regular))
            ev.Graphics.DrawString(Transportes1.ToString(), penFont, Brushes.Black, CorX, Cory)
            Cory += (20)
        End If

        Cory += (ffsi)

        ' Two blank lines and a dash add trailing space at the end of the ticket.
        ev.Graphics.DrawString(" ", penFont, Brushes.Black, CorX, Cory)
        Cory += ffsi
        ev.Graphics.DrawString(" ", penFont, Brushes.Black, CorX, Cory)
        Cory += ffsi
        ev.Graphics.DrawString("-", penFont, Brushes.Black, CorX, Cory)
        penFont.Dispose()

        ' Resets the shared cursor after drawing. The next ticket sets Cory again anyway.
        CorX = 0
        Cory = 20
        ' The ticket is always a single page.
        ev.HasMorePages = False

    End Sub
End Class
