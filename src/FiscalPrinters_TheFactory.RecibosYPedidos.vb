' Prints text documents by sending command strings one at a time through SendCmdToLast. The
' documents are a receipt read from a text file, a payment receipt, an order with its item lines,
' a single free-text line and a raffle coupon. Each method runs BIO_Iniciopts, then calls
' BIO_CancelTR if BIO_GetReadStatus returns True. It then sends an opening command whose failure
' returns False, followed by lines prefixed with 800, and ends with an 810 command. Only the
' result of that 810 command decides the Boolean returned, and BIO_Closeport runs after it whether
' it succeeded or not. An exception inside the Try calls BIO_CancelTR and returns False.
Imports System.Text
Imports System.IO.Ports
Imports System.Web.Script.Serialization
Imports Hotel.Clases


Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Reads the text file whose path is detmon and sends each of its lines as one printed line cut
    ''' to isizes characters. An empty or Nothing path, a missing file or a file that yields no text
    ''' returns False without sending any line.
    ''' </summary>
    Friend Function BIO_ReciboPOS(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim ResulA As Boolean = False
        Dim ResulP As Integer = 0
        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        ' A String compares equal to Nothing when it is empty too, so an empty path also lands
        ' here, and Return Nothing in a Boolean function gives False.
        If detmon = Nothing Then
            Return Nothing
        End If
        Dim sArchi As String

        Try
            sArchi = detmon
            If My.Computer.FileSystem.FileExists(sArchi) = False Then
                Return False
            End If
            Dim linea As StringBuilder = New StringBuilder()
            linea.Length = 0


            Try
                ' Uses file number 1 of the Visual Basic file functions; read errors fall into the
                ' empty Catch, so a partly read file still prints the lines gathered so far, and
                ' the Finally closes the number on every path.
                FileOpen(1, sArchi, OpenMode.Input)
                Dim outStr(0 To 6) As String
                While Not EOF(1)
                    Dim lineaLeida = LineInput(1)
                    ' Each line gets a trailing pipe so the lines can be split apart again below;
                    ' a pipe inside a line therefore splits it into two printed lines.
                    linea.Append(lineaLeida & "|")

                End While

                FileClose(1)
            Catch ex As Exception
            Finally
                FileClose(1)
            End Try
            If linea.ToString = Nothing Then Exit Function
            ' One more pipe is added before splitting, and the loop stops one short of the end:
            ' lines A and B give A|B||, four items, and the loop sends A, B and one empty line.
            Dim separa() As String = Split(linea.ToString & "|", "|")
            Dim j As Integer
            ResulA = SendCmdToLast("80$" & "   ", 50)
            If ResulA = False Then
                Return False
            End If
            For j = 0 To UBound(separa) - 1
                ' A failing line does not stop the loop, so later lines are still sent.
                ResulA = SendCmdToLast("800" & Microsoft.VisualBasic.Left(separa(j), isizes), 50)
                If ResulA = False Then ResulP += 1

            Next
            SendCmdToLast("800" & "     ", 50)
            ResulA = SendCmdToLast("810  " & " ", 50)
            Dim s As Boolean = False
            If ResulA = False Then
                ' After a failed closing command the status is read again, but its value does not
                ' change the result.
                BIO_GetReadStatus()
                s = False
            Else
                s = True
            End If
            BIO_Closeport()
            Return s
        Catch ex1 As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a payment receipt from alldata, which must be a ReciboDatosInlude. Most lines join a
    ''' field of a new ReciboDatos with the same-named field of alldata, separated by a space and
    ''' cut to isizes characters. A different type or Nothing in alldata raises an exception inside
    ''' the Try, which shows the error box and returns False.
    ''' </summary>
    Friend Function BIO_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean
        Dim ResulA As Boolean = False
        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        Try
            Dim data0 As ReciboDatos = New ReciboDatos
            Dim datax As ReciboDatosInlude = CType(alldata, ReciboDatosInlude)

            ' The number comes from NreciboX padded to six digits, so 42 becomes 000042, appended
            ' to data0.reciboNro; if this first command fails the method returns False before any
            ' other line is sent.
            ResulA = SendCmdToLast("80*" & Microsoft.VisualBasic.Left(data0.reciboNro & Format(Val(NreciboX), "000000"), isizes), 50)
            If ResulA = False Then
                Return False
            End If
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.nombre, isizes), 50)
            SendCmdToLast("80*" & Microsoft.VisualBasic.Left(datax.nombre, isizes), 50)

            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.rifCedula & " " & datax.rifCedula, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.concepto, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(datax.concepto, isizes), 50)

            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.fechaEmite & " " & datax.fechaEmite, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.horaEmite & " " & datax.horaEmite, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.ambitoDocumento, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(datax.ambitoDocumentos, isizes), 50)

            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.numeroDocumento, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(datax.numeroDocumento, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.monedaDoc & " " & datax.monedaDoc, isizes), 50)

            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.tasaCambioMoneda & " " & datax.tasaCambioMoneda, isizes), 50)

            ' Each of these five lines prints only when its alldata field is non-empty, and a
            ' Nothing field also compares equal to "" and is skipped.
            If datax.fechaInicio <> "" Then SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.fechaInicio & " " & datax.fechaInicio, isizes), 50)
            If datax.totalDeudaInicial <> "" Then SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.totalDeudaInicial & " " & datax.totalDeudaInicial, isizes), 50)
            If datax.totalPagosPrevios <> "" Then SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.totalPagosPrevios & " " & datax.totalPagosPrevios, isizes), 50)
            If datax.totalRecibo <> "" Then SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.totalRecibo & " " & datax.totalRecibo, isizes), 50)
            If datax.totalDeuda <> "" Then SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.totalDeuda & " " & datax.totalDeuda, isizes), 50)
            ' listadoPagosCodif holds entries separated by " -!>" and fields separated by pipes;
            ' each entry's fields are joined with a trailing dash, so "EF|100 -!>TD|50" prints
            ' "EF-100-" and "TD-50-". At least one dash is always added, so s is never empty.
            If datax.listadoPagosCodif <> "" Then
                SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.titulodeMediosPagosCobros, isizes), 50)
                Dim vs() As String
                Dim i As Integer
                Dim j As Integer

                vs = Split(datax.listadoPagosCodif, " -!>")
                For i = 0 To UBound(vs)
                    Dim vs1() As String = Split(vs(i), "|")
                    Dim s As String = ""
                    For j = 0 To UBound(vs1)
                        s += vs1(j) & "-"
                    Next
                    If s <> "" Then
                        ' The first isizes characters go out here, and the loop below sends the
                        ' rest in pieces of up to isizes characters.
                        SendCmdToLast("800" & Microsoft.VisualBasic.Left(s, isizes), 50)
                        Dim contador As Integer
                        Dim flagEnter As Integer

                        ' contador counts characters past the first piece and flags a piece when
                        ' it reaches isizes - 1 or at the last character; Mid starts at the block
                        ' that holds u - 1. With isizes 10 and a 25-character entry, u 20 sends
                        ' characters 11 to 20 and u 25 sends 21 to 25. The last character always
                        ' resets contador, so the next entry starts from zero even though these
                        ' locals keep their values between loop passes.
                        If s.Length > isizes Then
                            Dim u As Integer
                            For u = isizes + 1 To s.Length
                                If contador = isizes - 1 Or u = s.Length Then
                                    flagEnter = 1
                                    contador = 0
                                Else
                                    contador += 1
                                End If
                                If flagEnter = 1 Then
                                    SendCmdToLast("800" & Mid(s, ((u - 1) \ isizes) * isizes + 1, isizes), 50)
                                    flagEnter = 0
                                End If

                            Next
                        End If
                    End If
                Next
            End If
            ' The receipt total is printed again after the payment list, followed by NombreEmpresa
            ' and RifEmpresa joined by " - ".
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(data0.totalRecibo, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(datax.totalRecibo, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes), 50)

            ResulA = SendCmdToLast("810  " & " ", 50)
            Dim s0 As Boolean = False
            If ResulA = False Then
                BIO_GetReadStatus()
                s0 = False
            Else
                s0 = True
            End If
            BIO_Closeport()
            Return s0
        Catch ex1 As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints an order: a header with npedido, n2 after the IDpais label, n3 as client, YoSoy and
    ''' the operator, then one line per row of the DataGridView in Obji, and finally a right-aligned
    ''' line with TotalDoc.
    ''' </summary>
    Friend Function BIO_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        Dim ResulA As Boolean = False
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If
        ' Rows are read by column index: column 0 multiplies the price and is printed before the
        ' text, column 3 is the price, column 16 a discount percentage, column 5 a tax name, and
        ' columns 1 and 2 text.
        Dim tablita As DataGridView = CType(Obji, DataGridView)
        Dim pordescproducto As Double
        Try
            ResulA = SendCmdToLast("80$" & "PEDIDO #: " & npedido, 50)

            If ResulA = False Then
                Return False
            End If
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(IDpais.ToString & ": " & n2, isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("CLIENTE: " & n3, isizes), 50)
            ' The equipment and operator lines are sent whole, not cut to isizes like the lines
            ' around them.
            SendCmdToLast("800" & "EQUIPO: " & YoSoy, 50)
            If OperadorDiariodeTurno <> Nothing Then
                SendCmdToLast("800" & "OPERADOR DE CAJA: " & OperadorDiariodeTurno, 50)
            End If

            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Descripción de Items", isizes), 50)
            Dim pu As Double
            Dim precioDes As Double
            Dim i As Integer
            Dim dr As String
            For i = 0 To tablita.Rows.Count - 1
                Dim Iva As String
                ' Column 5 is matched against DevTaxNameSTR(0) to (4): indexes 1 to 3 give Iva1,
                ' Iva2 or Iva3 with a percent sign, index 4 gives 0%, and index 0 or no match
                ' gives (E).
                If tablita.Item(5, i).Value = DevTaxNameSTR(0) Then
                    Iva = "(E)"
                ElseIf tablita.Item(5, i).Value = DevTaxNameSTR(1) Then
                    Iva = Iva1 & "%"
                ElseIf tablita.Item(5, i).Value = DevTaxNameSTR(2) Then
                    Iva = Iva2 & "%"
                ElseIf tablita.Item(5, i).Value = DevTaxNameSTR(3) Then
                    Iva = Iva3 & "%"
                ElseIf tablita.Item(5, i).Value = DevTaxNameSTR(4) Then
                    Iva = 0 & "%"
                Else
                    Iva = "(E)"
                End If
                ' A non-numeric or empty discount cell leaves pordescproducto at 0, because it is
                ' reset after every row; without that reset the previous row's discount would
                ' carry over.
                If IsNumeric(tablita.Item(16, i).Value) Then pordescproducto = CDbl(tablita.Item(16, i).Value)
                ' A price of 200 with a 10 percent discount gives 180, and a column 0 value of 2
                ' then makes pu 360.
                precioDes = CDbl(tablita.Item(3, i).Value) - (CDbl(tablita.Item(3, i).Value) * pordescproducto / 100)
                pu = CDbl(precioDes * CDbl(tablita.Item(0, i).Value))
                dr = tablita.Item(2, i).Value
                If Fis1 Then
                    dr = tablita.Item(1, i).Value.ToString & "-" & tablita.Item(2, i).Value
                End If

                Dim gtipo As String = "(G)"
                If Iva = "(E)" Then gtipo = "(E)"
                ' A row whose column 0 value is zero or negative prints only its text; otherwise
                ' the value formatted by My_Formati comes first, and a non-numeric value makes
                ' CDbl throw into the Catch.
                If CDbl(tablita.Item(0, i).Value) <= 0 Then
                    SendCmdToLast("800" & Microsoft.VisualBasic.Left(dr, isizes), 50)
                Else
                    SendCmdToLast("800" & Microsoft.VisualBasic.Left(My_Formati(CDbl(tablita.Item(0, i).Value), 3, 0) & " " & dr, isizes), 50)
                End If
                If pordescproducto > 0 Then
                    SendCmdToLast("800" & "Descuento en Producto " & pordescproducto & "% ", 50)
                End If
                pordescproducto = 0
            Next
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            Dim ds As String
            ds = "800"
            ' The label is padded and cut to isizes - 19 characters, two spaces follow, and Mone
            ' plus the total is right-aligned in 17 characters, filling isizes exactly: with
            ' isizes 40 that is 21 + 2 + 17, and 1234.5 shows as 1,234.50. An isizes under 19
            ' makes Left throw, which ends in the error box and False.
            SendCmdToLast(ds & Microsoft.VisualBasic.Left("TOT** " & Space(isizes), isizes - 19) & "  " & Microsoft.VisualBasic.Right(Space(17) + Mone.ToString & Format(TotalDoc, "#,##0.00"), 17), 50)
            SendCmdToLast("800" & StrDup(isizes, "-"), 50)
            ResulA = SendCmdToLast("810  " & " ", 50)
            Dim s0 As Boolean = False
            If ResulA = False Then
                BIO_GetReadStatus()
                s0 = False
            Else
                s0 = True
            End If
            BIO_Closeport()
            Return s0
        Catch ex1 As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends textTest as a single line without cutting it to any width; on an exception it cancels
    ''' without showing a message box.
    ''' </summary>
    Friend Function BIO_PrintText(ByVal textTest As String) As Boolean
        Dim ResulA As Boolean = False

        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        Try
            ResulA = SendCmdToLast("80$" & "   ", 50)
            If ResulA = False Then
                Return False
            End If
            ' This result is overwritten by the closing command, so a failed text line by itself
            ' does not make the method return False.
            ResulA = SendCmdToLast("800" & textTest, 50)
            SendCmdToLast("800" & "     ", 50)
            ResulA = SendCmdToLast("810  " & " ", 50)
            Dim s As Boolean = False
            If ResulA = False Then
                BIO_GetReadStatus()
                s = False
            Else
                s = True
            End If
            BIO_Closeport()
            Return s
        Catch ex As Exception
            BIO_CancelTR()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Prints a coupon from Detmon, a pipe-separated record that needs at least eight fields:
    ''' invoice number, purchase amount, client, the value labelled by IDpais, address, phone, date
    ''' and printer serial, in that order. Fewer fields, or an amount that CDbl cannot convert,
    ''' raise an exception that shows the error box and returns False.
    ''' </summary>
    Friend Function BIO_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean
        Dim ResulA As Boolean = False
        BIO_Iniciopts()

        If BIO_GetReadStatus() = True Then
            BIO_CancelTR()
        End If

        ' As in BIO_ReciboPOS, an empty Detmon also equals Nothing and returns False.
        If Detmon = Nothing Then
            Return Nothing
        End If

        Try
            Dim separa() As String = Split(Detmon, "|")
            ResulA = SendCmdToLast("80$" & "   ", 50)
            If ResulA = False Then
                Return False
            End If
            SendCmdToLast("800CUPON", 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("CLIENTE: " & separa(2), isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left(IDpais.ToString & ": " & separa(3), isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Dirección: " & separa(4), isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Teléfono: " & separa(5), isizes), 50)
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("FACTURA: " & separa(0) & " de Fecha: " & separa(6), isizes), 50)
            ' The serial line is left out when field 7 is empty.
            If separa(7) <> "" Then SendCmdToLast("800" & Microsoft.VisualBasic.Left("SERIAL IMPRESORA FISCAL: " & separa(7), isizes), 50)
            ' The amount is formatted by My_Formati with decTot and preceded by Mone.
            SendCmdToLast("800" & Microsoft.VisualBasic.Left("Monto de la Compra: " & Mone.ToString & " " & My_Formati(CDbl(separa(1)), decTot, 1), isizes), 50)

            SendCmdToLast("800" & "     ", 50)
            ResulA = SendCmdToLast("810  " & " ", 50)
            Dim s As Boolean = False
            If ResulA = False Then
                BIO_GetReadStatus()
                s = False
            Else
                s = True
            End If
            ' Waits 30 milliseconds between the closing command and BIO_Closeport; of the methods
            ' here, only this one pauses.
            Threading.Thread.Sleep(30)
            BIO_Closeport()
            Return s
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try

    End Function

End Class
