' Drives a fiscal printer through the TfhkaNet library: it prints up to nine text fields onto a
' cheque in the slip tray, reads a cheque's MICR line, picks amount format patterns from flag 21,
' reads invoice counters, and prints two non-fiscal reports, an operator cash closing and a dump
' of grid rows. The printing methods follow one sequence: BIO_Iniciopts, then BIO_CancelTR when
' BIO_GetReadStatus returns True, then commands through SendCmdToLast, then BIO_Closeport. Both
' reports open with an "80$" title command, add "800" text lines, and end with "810". The format
' helpers share VlFlag21, which only BIO_Checkflagf21 refreshes.
Imports Hotel.Clases
Imports System.IO.Ports
Imports TfhkaNet.IF.VE
Partial Public Class FiscalPrinters_TheFactory

    ''' <summary>
    ''' Returns True only when the final "[9" command succeeds, because each send overwrites resp
    ''' and the ":0" result is ignored. Every exit path, the exception path included, closes the
    ''' port.
    ''' </summary>
    Friend Function BIO_ChequeEndosoSlip(ByVal f1 As String, ByVal f2 As String, ByVal f3 As String, ByVal f4 As String, ByVal f5 As String, ByVal f6 As String, ByVal f7 As String, ByVal f8 As String, ByVal f9 As String) As Boolean
        Dim resp As Boolean = False
        BIO_Iniciopts()
        ' A True status leads to BIO_CancelTR before anything is sent, so the slip job starts with
        ' no transaction open.
        If BIO_GetReadStatus() = True Then
            Call BIO_CancelTR()
        End If
        Try
            Dim S6Status As S6PrinterData
            S6Status = Impr_thfka.GetS6PrinterData()
            ' Bit_Slip from the S6 status must equal 1. Any other value makes the method warn the
            ' user and return False without sending any slip command.
            If Val(S6Status.Bit_Slip) <> 1 Then
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
                BIO_Closeport()
                Return False
            End If

            ' ":1" must succeed before any field is sent. If it fails, the method closes the port
            ' and returns False without printing.
            resp = SendCmdToLast(":1", 50)
            System.Threading.Thread.Sleep(50)
            If resp = False Then
                BIO_Closeport()
                Return False
            End If
            ' Each non-empty field n is sent as "=n" plus its first 30 characters. Empty fields
            ' are skipped, so a cheque can carry anywhere from zero to nine field lines.
            If f1 <> "" Then resp = SendCmdToLast("=1" + Left(f1, 30), 50)
            If f2 <> "" Then resp = SendCmdToLast("=2" + Left(f2, 30), 50)
            If f3 <> "" Then resp = SendCmdToLast("=3" + Left(f3, 30), 50)
            If f4 <> "" Then resp = SendCmdToLast("=4" + Left(f4, 30), 50)
            If f5 <> "" Then resp = SendCmdToLast("=5" + Left(f5, 30), 50)
            If f6 <> "" Then resp = SendCmdToLast("=6" + Left(f6, 30), 50)
            If f7 <> "" Then resp = SendCmdToLast("=7" + Left(f7, 30), 50)
            If f8 <> "" Then resp = SendCmdToLast("=8" + Left(f8, 30), 50)
            If f9 <> "" Then resp = SendCmdToLast("=9" + Left(f9, 30), 50)
            ' Sent whatever the fields hold, even when f9 is empty. Its result alone decides the
            ' return value.
            resp = SendCmdToLast("[9" + Left(f9, 30), 50)

            ' Sent after the fields are done. Its result is not checked.
            SendCmdToLast(":0", 50)
            BIO_Closeport()
            If resp Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            BIO_Closeport()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the cleaned MICR text, or "" when no cheque is in the slip, the "?" command fails,
    ''' the cheque reads as unreadable, or an exception occurs.
    ''' </summary>
    Friend Function BIO_ChequeRead() As String
        Dim S6Status As S6PrinterData
        Dim resp As Boolean = False
        BIO_Iniciopts()
        S6Status = Impr_thfka.GetS6PrinterData()
        ' This status read and slip check sit before the Try, so they follow the same rule as in
        ' BIO_ChequeEndosoSlip: Bit_Slip must be 1.
        If Val(S6Status.Bit_Slip) <> 1 Then
            MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
            BIO_Closeport()
            Return ""
        End If

        Dim jjChequebien As String = ""
        Try
            resp = SendCmdToLast("?", 50)
            If resp = True Then

                Dim kStatus As S7PrinterData
                kStatus = Impr_thfka.GetS7PrinterData()
                '''''' AQUI LEI BIEN EL CHEQUE
                System.Threading.Thread.Sleep(50)
                ' The port is closed as soon as the S7 data is in hand, so the string handling
                ' below works without a printer connection.
                BIO_Closeport()
                jjChequebien = kStatus.MICR
                ' This exact all-"?" pattern is treated as a cheque facing the wrong way. The user
                ' is asked to turn it over and the method returns "".
                If jjChequebien = "---????????-????-????-??-??????????-??-" Then
                    MsgBox("¡Coloque el Cheque Mirando el Lector MICR! e Intente de Nuevo", MsgBoxStyle.Information, "Cheque Alreves o Datos Invalidos")
                    Return ""
                End If
                ' Drops the first three characters and the last one, then turns each "?" into "*".
                ' For example, "ABC12?34D" (length 9) gives Mid(s, 4, 5) = "12?34", which becomes
                ' "12*34".
                jjChequebien = Replace(Mid(jjChequebien, 4, jjChequebien.Length - 4), "?", "*")
                Return jjChequebien
            Else
                BIO_Closeport()
                Return ""
            End If
        Catch ex As Exception

            BIO_Closeport()
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reloads all flags first and then sets IdBsFormat from VlFlag21. Flag 1 gives 3 decimals, 2
    ''' gives 4, 11 gives 1, 12 gives none, 30 gives 14 integer digits with 2 decimals, and any
    ''' other value falls back to 8 integer digits with 2 decimals.
    ''' </summary>
    Public Sub BIO_Checkflagf21()
        Call BIO_LeerFlagsAll()
        If VlFlag21 = 1 Then
            IdBsFormat = "0000000.000"
        ElseIf VlFlag21 = 2 Then
            IdBsFormat = "000000.0000"
        ElseIf VlFlag21 = 11 Then
            IdBsFormat = "000000000.0"
        ElseIf VlFlag21 = 12 Then
            IdBsFormat = "0000000000"
        ElseIf VlFlag21 = 30 Then
            IdBsFormat = "00000000000000.00"
        Else
            IdBsFormat = "00000000.00"
        End If

    End Sub

    ''' <summary>
    ''' The amount pattern chosen by BIO_Checkflagf21, e.g. "00000000.00".
    ''' </summary>
    Friend ReadOnly Property BIO_FormatoMonto As String
        Get
            ' Does not reload the flags, so it reflects only the most recent BIO_Checkflagf21
            ' call.
            Return IdBsFormat
        End Get
    End Property

    ''' <summary>
    ''' Uses whatever VlFlag21 already holds, without calling BIO_LeerFlagsAll. For flags 11, 12, 30
    ''' and the default it gives wider patterns than BIO_Checkflagf21, and always 2 decimals: flag
    ''' 11 gives "00000000000.00" here, but "000000000.0" there.
    ''' </summary>
    Private Function DevFormatePayforFlag() As String
        ' This starting value equals the Else branch, so every path through the If chain replaces
        ' it.
        Dim Fmtdev As String = "0000000000.00"
        If VlFlag21 = 1 Then
            Fmtdev = "0000000.000"
        ElseIf VlFlag21 = 2 Then
            Fmtdev = "000000.0000"
        ElseIf VlFlag21 = 11 Then
            Fmtdev = "00000000000.00"
        ElseIf VlFlag21 = 12 Then
            Fmtdev = "000000000000.00"
        ElseIf VlFlag21 = 30 Then
            Fmtdev = "000000000000000.00"
        Else
            Fmtdev = "0000000000.00"
        End If
        Return Fmtdev
    End Function

    ''' <summary>
    ''' A selector of 1 returns the payments count and 2 returns the article count. Any other value,
    ''' including 0 or a negative number, returns the amount payable. Unlike the other printer
    ''' methods here, it neither opens nor closes the port itself, and it turns any exception into
    ''' "ER".
    ''' </summary>
    Friend Function BIO_ReadStatusS2Invoice(ByVal Nquedevuelvo As Integer) As String
        Dim S2Status As S2PrinterData
        Try
            S2Status = Impr_thfka.GetS2PrinterData()
            System.Threading.Thread.Sleep(50)
            If Nquedevuelvo = 1 Then
                Return S2Status.NumberPaymentsMade
            ElseIf Nquedevuelvo = 2 Then
                Return S2Status.QuantityArticles
            Else
                Return S2Status.AmountPayable
            End If
        Catch ex As Exception
            Return "ER"
        End Try
    End Function

    ''' <summary>
    ''' Expects parametros split on "|" with indexes up to 39. Index 0 and index 35 are never read.
    ''' Fewer fields, or a non-numeric amount passed to CDbl, raises an exception, which the Catch
    ''' turns into an error message, a BIO_CancelTR call and False.
    ''' </summary>
    Friend Function BIO_Operador(ByVal isizes As Short, ByVal parametros As String) As Boolean
        Dim strArr() As String
        Dim resp As Boolean = False
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            Call BIO_CancelTR()
        End If
        Try
            strArr = Split(parametros, "|")

            ' The title line carries the operator name from field 1 and is cut to isizes. If the
            ' title fails, the port is closed and nothing else prints.
            resp = SendCmdToLast("80$" + Left("INFORME OPERADOR " + strArr(1), isizes), 50)
            If resp = False Then
                BIO_Closeport()
                Return False
            End If

            ' The report date comes from the lblfecaja label on the Main form, not from the
            ' parameter string.
            SendCmdToLast("800Fecha de Reporte: " + My.Forms.Main.lblfecaja.Text, 50)

            SendCmdToLast("800" + StrDup(isizes, "-"), 50)
            SendCmdToLast("800Operador: " + strArr(1), 50)
            SendCmdToLast("800Inicio: " + strArr(2), 50)
            SendCmdToLast("800Cierre: " + strArr(3), 50)
            SendCmdToLast("800" + StrDup(isizes, "-"), 50)

            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                ' Each amount row is exactly isizes wide: the label is padded or cut to isizes-18,
                ' then one space, then the value right-aligned in 17. With isizes 40, that is a
                ' 22-character label, 1 space and a 17-character value. An isizes below 18 makes
                ' Left throw.
                SendCmdToLast("800" + Left("TASA DE CAMBIO " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), decTot, 1), 17), 50)
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                SendCmdToLast("800" + Left("TASA DE CAMBIO " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), decTot, 1), 17), 50)
            End If
            ' The separator appears only when at least one foreign exchange rate is printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                SendCmdToLast("800" + StrDup(isizes, "-"), 50)
            End If

            ' Fields 4 to 6 hold the cash float in Mone, Monex1 and Monex2. Each row prints only
            ' when CDbl of its field is above zero, so a zero or negative amount is left out.
            If CDbl(strArr(4)) > 0 Then
                SendCmdToLast("800" + Left("Fondo de Caja en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(4), 17), 50)
            End If
            If CDbl(strArr(5)) > 0 Then
                SendCmdToLast("800" + Left("Fondo de Caja en " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(5), 17), 50)
            End If
            If CDbl(strArr(6)) > 0 Then
                SendCmdToLast("800" + Left("Fondo de Caja en " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(6), 17), 50)
            End If
            SendCmdToLast("800" + StrDup(isizes, "-"), 50)
            If CDbl(strArr(7)) > 0 Then
                SendCmdToLast("800" + Left("Saldo Efectivo en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(7), 17), 50)
            End If
            If CDbl(strArr(8)) > 0 Then
                SendCmdToLast("800" + Left("Saldo Efectivo en " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(8), 17), 50)
            End If
            If CDbl(strArr(9)) > 0 Then
                SendCmdToLast("800" + Left("Saldo Efectivo en " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(9), 17), 50)
            End If
            SendCmdToLast("800" + StrDup(isizes, "-"), 50)

            SendCmdToLast("800- TOTAL DE TRANSACIONES -", 50)

            SendCmdToLast("800" + StrDup(isizes, "-"), 50)
            ' The Mone income row prints unconditionally, like the Mone outflow, total cuadre and
            ' grand-total rows. Their Monex1 and Monex2 counterparts print only when positive.
            SendCmdToLast("800" + Left("Total Ingresos " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(13), 17), 50)
            If CDbl(strArr(14)) > 0 Then
                SendCmdToLast("800" + Left("Total Ingresos " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(14), 17), 50)
            End If
            If CDbl(strArr(15)) > 0 Then
                SendCmdToLast("800" + Left("Total Ingresos " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(15), 17), 50)
            End If

            SendCmdToLast("800" + Left("Total Salidas " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(16), 17), 50)
            If CDbl(strArr(17)) > 0 Then
                SendCmdToLast("800" + Left("Total Salidas " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(17), 17), 50)
            End If
            If CDbl(strArr(18)) > 0 Then
                SendCmdToLast("800" + Left("Total Salidas " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(18), 17), 50)
            End If

            SendCmdToLast("800" + StrDup(isizes, "-"), 50)


            SendCmdToLast("800- CUADRE DE CAJA -", 50)

            SendCmdToLast("800" + StrDup(isizes, "-"), 50)
            If CDbl(strArr(19)) > 0 Then
                SendCmdToLast("800" + Left("Efectivo " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(19), 17), 50)
            End If
            '--------------------------------------------------------------------------------------------------
            If CDbl(strArr(20)) > 0 Then
                SendCmdToLast("800" + Left("Efectivo " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(20), 17), 50)
            End If
            If CDbl(strArr(21)) > 0 Then
                SendCmdToLast("800" + Left("Efectivo " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(21), 17), 50)
            End If
            '------------------------------------------------------------------------------------
            If CDbl(strArr(22)) > 0 Then
                SendCmdToLast("800" + Left("Tarjetas Débito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(22), 17), 50)
            End If
            If CDbl(strArr(23)) > 0 Then
                SendCmdToLast("800" + Left("Tarjetas Débito " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(23), 17), 50)
            End If
            If CDbl(strArr(24)) > 0 Then
                SendCmdToLast("800" + Left("Tarjetas Débito " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(24), 17), 50)
            End If
            ''--------------------------------------------------------------------------------------------

            If CDbl(strArr(25)) > 0 Then
                SendCmdToLast("800" + Left("Tarjetas Crédito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(25), 17), 50)
            End If
            If CDbl(strArr(26)) > 0 Then
                SendCmdToLast("800" + Left("Tarjetas Crédito " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(26), 17), 50)
            End If
            If CDbl(strArr(27)) > 0 Then
                SendCmdToLast("800" + Left("Tarjetas Crédito " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(27), 17), 50)
            End If
            '-----------------------------------------------------------------------------------------
            If CDbl(strArr(28)) > 0 Then
                SendCmdToLast("800" + Left("Transferencias " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(28), 17), 50)
            End If
            If CDbl(strArr(29)) > 0 Then
                SendCmdToLast("800" + Left("Transferencias " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(29), 17), 50)
            End If
            If CDbl(strArr(30)) > 0 Then
                SendCmdToLast("800" + Left("Transferencias " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(30), 17), 50)
            End If
            ''--------------------------------------------------------------------------------------------
            If CDbl(strArr(37)) > 0 Then
                SendCmdToLast("800" + Left("Pago Movil " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(37), 17), 50)
            End If
            If CDbl(strArr(38)) > 0 Then
                SendCmdToLast("800" + Left("Pago Movil " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(38), 17), 50)
            End If
            If CDbl(strArr(39)) > 0 Then
                SendCmdToLast("800" + Left("Pago Movil " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(39), 17), 50)
            End If
            ''--------------------------------------------------------------------------------------------
            If CDbl(strArr(31)) > 0 Then
                ' Fields 31 to 34 are printed only in Mone. This label has no space before the
                ' currency name, unlike the other labels.
                SendCmdToLast("800" + Left("Por Cobrar" + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(31), 17), 50)
            End If
            If CDbl(strArr(32)) > 0 Then
                SendCmdToLast("800" + Left("Notas de Crédito " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(32), 17), 50)
            End If
            If CDbl(strArr(33)) > 0 Then
                SendCmdToLast("800" + Left("Cheques " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(33), 17), 50)
            End If
            If CDbl(strArr(34)) > 0 Then
                SendCmdToLast("800" + Left("Retenciones " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(34), 17), 50)
            End If
            SendCmdToLast("800" + StrDup(isizes, "-"), 50)
            SendCmdToLast("800" + Left("Total cuadre " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(36), 17), 50)
            ' The Monex1 and Monex2 totals for the cuadre come from fields 10 and 11, the Mone
            ' total from field 36, and the all-currency total from field 12.
            If CDbl(strArr(10)) > 0 Then
                SendCmdToLast("800" + Left("Total cuadre " + Monex1.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(10), 17), 50)
            End If
            If CDbl(strArr(11)) > 0 Then
                SendCmdToLast("800" + Left("Total cuadre " + Monex2.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(11), 17), 50)
            End If
            SendCmdToLast("800" + Left("Totalizado todo en " + Mone.ToString + Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + strArr(12), 17), 50)

            ' Only the result of this closing "810" command decides the return value. The results
            ' of the "800" lines in between are ignored.
            resp = SendCmdToLast("810   ", 50)
            Dim jInvoice As Boolean = False
            If resp = False Then
                ' On failure the status is read once more before the port is closed. The existing
                ' comment describes this read as clearing the error.
                Call BIO_GetReadStatus() 'Borrar error
                jInvoice = False
            Else
                jInvoice = True
            End If
            BIO_Closeport()
            Return jInvoice
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            ' The exception path calls BIO_CancelTR after showing the message box.
            Call BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints TituloSTR, then every non-empty "|"-separated header, then one line per grid row.
    ''' MatricesDatos lists the grid column indexes to print. MsizesDatos gives each column's width
    ''' as a percentage of isizes, with the same position in both arrays.
    ''' </summary>
    Friend Function BIO_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean
        Dim strArr() As String
        Dim Rptd As DataGridView = Dblinea
        Dim resp As Boolean = False
        BIO_Iniciopts()
        If BIO_GetReadStatus() = True Then
            Call BIO_CancelTR()
        End If
        Try
            strArr = Split(HeadersSTR, "|")

            ' As in BIO_Operador, a failed title command closes the port and returns False before
            ' any header or row is sent.
            resp = SendCmdToLast("80$" + Left(TituloSTR, isizes), 50)
            If resp = False Then
                BIO_Closeport()
                Return False
            End If

            For hh As Integer = 0 To UBound(strArr)
                If strArr(hh) <> "" Then
                    SendCmdToLast("800" + Left(strArr(hh), isizes), 50)
                End If
            Next

            Dim conAr As Integer
            Dim ncol As Integer
            Dim strArri() As String
            conAr = UBound(MatricesDatos)
            ' Holds one formatted cell per entry of MatricesDatos and is reused for every row.
            ReDim strArri(conAr)

            For xFil As Integer = 0 To Rptd.Rows.Count - 1
                Dim tstrArri As String = ""
                For ncol = 0 To conAr
                    ' MsizesDatos must have at least as many entries as MatricesDatos. Otherwise
                    ' the indexing throws, and the Catch reports the error.
                    Dim notsi As Integer = MsizesDatos(ncol)
                    Dim ncolme As Integer = MatricesDatos(ncol)
                    ' A zero width is raised to 1 percent, so the column still takes space. With a
                    ' small isizes it can still round to zero characters.
                    If notsi = 0 Then notsi = 1
                    Dim ssia As Double = isizes / 100
                    ' The width is rounded with CInt, which uses banker's rounding. With isizes 42
                    ' and a width of 25, 0.42 * 25 = 10.5 gives 10 characters, while a width of 30
                    ' gives 12.6, which rounds to 13.
                    Dim vais As Integer = CInt(notsi * ssia)
                    Dim velimparnum As Boolean = True

                    ' Numeric cells are right-aligned and everything else is left-aligned, each
                    ' padded or cut to the column width.
                    If IsNumeric(Rptd.Item(ncolme, xFil).Value) = True Then
                        strArri(ncol) = Right(Space(vais) & Rptd.Item(ncolme, xFil).Value, vais)
                    Else
                        strArri(ncol) = Left(Rptd.Item(ncolme, xFil).Value & Space(vais), vais)
                    End If
                    ' Each cell is followed by one space, so a row's length is the sum of the
                    ' widths plus one per column and can exceed isizes.
                    tstrArri = tstrArri + strArri(ncol) + Space(1)
                Next
                SendCmdToLast("800" + tstrArri, 50)
            Next

            ' As in BIO_Operador, only this closing command's result decides success. The row
            ' sends are not checked.
            resp = SendCmdToLast("810   ", 50)

            Dim jSuccesc As Boolean = False
            If resp = False Then
                Call BIO_GetReadStatus() 'Borrar error
                jSuccesc = False
            Else
                jSuccesc = True
            End If
            BIO_Closeport()
            Return jSuccesc
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Exclamation, "Error al imprimir")
            Call BIO_CancelTR()
            Return False
        End Try
    End Function

End Class
