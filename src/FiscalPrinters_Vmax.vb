' Drives a fiscal printer through the VmaxComVe component: it issues fiscal invoices and credit
' notes, prints non-fiscal slips and reports, runs X and Z closings and changes printer settings.
' Almost every entry point first calls Vx_Inicia to reset the port and releases it with
' Vx_Closeport or Vx_CancelDF, so each operation stands on its own connection. Non-fiscal prints
' follow AbrirDNF, a series of TextoNoFiscal lines, then CerrarDNF. Fiscal documents follow
' AbrirCF, items, optional discount, subtotal, PagoCF, payment text and Cerrar, and fall back to
' Vx_CancelDF on the first failure. Results travel through shared globals such as Pfdate, the
' document counters and PFNerror, and command codes of 0 are treated as success.
Option Explicit On
Imports VmaxComVe
''' <summary>
''' Holds no state of its own besides VmaxHere. Results flow out through shared globals such as
''' Pfdate, pftime, SerialMaquinaN, FraudeRif, lAZz, NFacturaGeneral, NCreditoGeneral, NControlft
''' and PFNerror, so callers read those after a call instead of relying only on the Boolean result.
''' Every method works on the same single port and document state, so two calls interleaved would
''' share them.
''' </summary>
Public Class FiscalPrinters_Vmax

    ''' <summary>
    ''' The single COM object used by every method. Besides command return codes it exposes result
    ''' structures (RetornoMI, RetornoMF, RetornoContadores, RetornoAbrirFactura), which are read
    ''' right after the command that fills them.
    ''' </summary>
    Public VmaxHere As New VmaxComVe.VmaxComClass

    ''' <summary>
    ''' Closes before opening, so a port left open by an earlier call, including one that exited
    ''' early, is released first. The Boolean from Vx_OpenPort is discarded, so a failed open only
    ''' shows up as a failing code from the next printer command.
    ''' </summary>
    Friend Sub Vx_Inicia()
        Vx_Closeport()
        Vx_OpenPort()
    End Sub

    ''' <summary>
    ''' Takes everything after the third character of PFpuerto as the port number, so a value of
    ''' "COM3" yields "3". Returns True only when AbrirPuerto answers 0, and any exception from the
    ''' component is turned into False.
    ''' </summary>
    Friend Function Vx_OpenPort() As Boolean
        Dim Port As String = Mid$(PFpuerto.ToString, 4)

        ' Port is a String, so the literal 1 becomes "1". An empty remainder (PFpuerto of three
        ' characters or fewer) also lands here, because IsNumeric of an empty string is False.
        If Not IsNumeric(Port) Then Port = 1
        Try
            Dim Retorno As UInteger = VmaxHere.AbrirPuerto(Port)
            If Retorno = 0UI Then Return True
            Return False

        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ignores both the return code and any exception. Callers can therefore invoke it
    ''' unconditionally, even when the port was never opened.
    ''' </summary>
    Friend Sub Vx_Closeport()
        Try
            Dim RCd As UInteger = VmaxHere.CerrarPuerto()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes printer identity and next document numbers into globals. hp22 selects which
    ''' counter feeds NControlft: 0 for invoice, 1 for credit note, and any other value for a fixed
    ''' "1". Only the code of the informative report decides the Boolean result.
    ''' </summary>
    Friend Function Vx_Funciones(ByVal hp22 As Short) As Boolean
        Try
            Vx_Inicia()
            ' ObtenerReporteInformativo fills RetornoMI, which supplies the date, time, serial and
            ' tax ID below. ObtenerReporteMf and ObtenerContadores then fill RetornoMF and
            ' RetornoContadores.
            Dim Retorno As UInteger = VmaxHere.ObtenerReporteInformativo()

            If Retorno = 0 Then
                ' Setting Length to 0 empties each StringBuilder in place, so other code holding
                ' the same builders sees the new value without reassigning them.
                Pfdate.Length = 0
                Pfdate.Append(VmaxHere.RetornoMI.sFecha)
                pftime.Length = 0
                pftime.Append(VmaxHere.RetornoMI.sHora)
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(VmaxHere.RetornoMI.sSerial)
                FraudeRif.Length = 0
                ' Trim strips the outer spaces and Replace removes every dash, so " J-123-4 "
                ' becomes "J1234".
                FraudeRif.Append(Replace(Trim(VmaxHere.RetornoMI.sRif), "-", ""))

                Retorno = VmaxHere.ObtenerReporteMf("")
                ' The next Z number is the last closed one plus one: uiUltNumZ of 41 gives lAZz
                ' "42". Val turns a non-numeric field into 0, which gives "1".
                lAZz = (Val(VmaxHere.RetornoMF.uiUltNumZ) + 1).ToString
                Retorno = VmaxHere.ObtenerContadores()
                If hp22 = 0 Then
                    ' Applies the same plus-one rule to the last opened invoice, and copies the
                    ' value into NControlft as the control number.
                    NFacturaGeneral = (Val(VmaxHere.RetornoContadores.uiUltFacturaAbierta) + 1).ToString
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    NCreditoGeneral = (Val(VmaxHere.RetornoContadores.uiUltNCAbierta) + 1).ToString
                    NControlft = NCreditoGeneral
                Else
                    ' Debit notes do not read a counter here; their number is always "1".
                    NDebitogeneral = Val(1).ToString
                    NControlft = NDebitogeneral

                End If
                Vx_Closeport()
                Return True
            Else
                ' On failure the date and time builders are left empty, which Vx_fechaPrinter then
                ' reads as no communication with the printer.
                Pfdate.Length = 0
                pftime.Length = 0
                Return False
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Compares the printer date captured by Vx_Funciones with the program date, so Vx_Funciones
    ''' must run first. Both values are in ddMMyyyy form. Shows a message and returns False on any
    ''' difference, and returns True only when the two strings are identical.
    ''' </summary>
    Friend Function Vx_fechaPrinter() As Boolean

        Hoyes.Length = 0
        ' The program date in Main.lblfecaja goes through EformatTime and CDate three times, once
        ' per part. The parts are joined as day, month and four-digit year with no separators.
        Hoyes.Append(Format(CDate(EformatTime(Main.lblfecaja.Text)), "dd") &
                                    Format(CDate(EformatTime(Main.lblfecaja.Text)), "MM") & Format(CDate(EformatTime(Main.lblfecaja.Text)), "yyyy"))
        AhoraEs.Length = 0
        ' AhoraEs receives the current time-of-day text for use elsewhere; the comparison below
        ' uses only the date.
        AhoraEs.Append(CStr(TimeOfDay))


        Dim WS_correct As Boolean

        ' Inserts slashes into the printer date for display: characters 1-2, 3-4 and 5-8 become
        ' dd/MM/yyyy. With an empty Pfdate the result is just "//".
        Dim HoraS As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)

        If Pfdate.ToString <> Hoyes.ToString Then

            ' A leading "//" means Pfdate was empty, which is how Vx_Funciones leaves it after a
            ' failed read. In that case the user is told the printer is not communicating instead
            ' of being shown a date mismatch.
            If Left(HoraS, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!", vbCritical + vbOKOnly, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf &
                "Impresora fiscal: " & HoraS & vbCrLf &
                "Fecha de Programa: " & Main.lblfecaja.Text & vbCrLf &
                "Deben coincidir las fechas para facturar", vbCritical + vbOKOnly, "Error de Fecha")
            End If
            WS_correct = False

        Else
            WS_correct = True
        End If
        Return WS_correct
    End Function

    ''' <summary>
    ''' Prints one non-fiscal line for each payment slot with a positive amount, inside an already
    ''' open fiscal document. MontosPagados holds the amounts and MontosPagadosDet the matching
    ''' detail text, and both need at least 13 entries because slot 12 is read. Any exception, such
    ''' as one from a short array, is swallowed: the remaining slots are skipped silently and the
    ''' invoice can still close.
    ''' </summary>
    Private Sub VX_MediosPagos(ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal NmontoIgtf As Double)
        ' Prod_listados supplies the printed label for each payment category through
        ' DevCategoriaMedioPagoSTR. For several slots the category number differs from the slot
        ' index: slot 7 uses 5, slot 8 uses 7 and slot 9 uses 4.
        Dim Prod_listados As New Prod_listados

        Try

            ' When an IGTF amount exists, its line is printed first under category 10. The amount
            ' is written with CStr, so it follows the current culture's decimal separator.
            If NmontoIgtf > 0 Then
                Dim sp1Line As String = " "
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(10) & sp1Line & Mone.ToString & " " & CStr(NmontoIgtf)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If

            If MontosPagados(0) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(0)
                ' A detail longer than one character is wrapped in parentheses; otherwise the raw
                ' detail, possibly empty, is used. With detail "150.00" the line is label & "
                ' (150.00)" & currency & " 150.00". The printed amount therefore comes from the
                ' detail text, not from MontosPagados.
                If MontosPagadosDet(0).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(0) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(1) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(0)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If
            If MontosPagados(1) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(1)
                If MontosPagadosDet(1).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(1) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(2) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(1)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If

            If MontosPagados(2) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(2)
                If MontosPagadosDet(2).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(2) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(3) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(2)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If
            If MontosPagados(3) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(3)
                If MontosPagadosDet(3).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(3) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(3) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(3)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If
            If MontosPagados(4) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(4)
                If MontosPagadosDet(4).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(4) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(4) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(4)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If
            ' Slot 5 prints under category 10. Without an IGTF amount the label suffix defaults to
            ' " Otras Monedas ". With one, the printed amount is the slot amount minus the IGTF
            ' amount, for example 120 - 3.6 = 116.4, and nothing is printed when that difference
            ' is zero or negative.
            If MontosPagados(5) > 0 Then
                Dim OtraMoneda As String = " Otras Monedas "
                If MontosPagadosDet(5).Length > 1 Then OtraMoneda = " (" & MontosPagadosDet(5) & ")"
                If NmontoIgtf > 0 Then
                    Dim ResumenOtraMoneda As Double = MontosPagados(5) - NmontoIgtf
                    If ResumenOtraMoneda > 0 Then
                        Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & CStr(ResumenOtraMoneda)
                        Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
                    End If


                Else
                    Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(10) & OtraMoneda & Mone.ToString & " " & MontosPagadosDet(5)
                    Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
                End If

            End If
            ' Like the plain slots, slot 6 uses its detail text as the default suffix, unlike
            ' slots 5 and 12, which use a fixed label.
            If MontosPagados(6) > 0 Then
                Dim OtraMoneda As String = MontosPagadosDet(6)
                If MontosPagadosDet(6).Length > 1 Then OtraMoneda = " (" & MontosPagadosDet(6) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(6) & OtraMoneda & Mone.ToString & " " & MontosPagadosDet(6)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)

            End If
            If MontosPagados(7) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(7)
                If MontosPagadosDet(7).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(7) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(5) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(7)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If
            If MontosPagados(8) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(8)
                If MontosPagadosDet(8).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(8) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(7) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(8)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If
            If MontosPagados(9) > 0 Then
                Dim Efectivo1 As String = MontosPagadosDet(9)
                If MontosPagadosDet(9).Length > 1 Then Efectivo1 = " (" & MontosPagadosDet(9) & ")"
                Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(4) & Efectivo1 & Mone.ToString & " " & MontosPagadosDet(9)
                Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
            End If
            ' Slot 12 mirrors slot 5, with " Internacional " as the default suffix. Slots 10 and
            ' 11 are never printed by this method.
            If MontosPagados(12) > 0 Then
                Dim OtraMoneda As String = " Internacional "
                If MontosPagadosDet(12).Length > 1 Then OtraMoneda = " (" & MontosPagadosDet(12) & ")"
                If NmontoIgtf > 0 Then
                    Dim ResumenOtraMoneda As Double = MontosPagados(12) - NmontoIgtf
                    If ResumenOtraMoneda > 0 Then
                        Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & CStr(ResumenOtraMoneda)
                        Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
                    End If


                Else
                    Dim Descripcion_textMonto As String = Prod_listados.DevCategoriaMedioPagoSTR(10) & OtraMoneda & Mone.ToString & " " & MontosPagadosDet(12)
                    Dim retorsdsd As UInteger = VmaxHere.TextoNoFiscal(Descripcion_textMonto)
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends the cancel command and then closes the port whatever the result. It does not open the
    ''' port itself, so it only acts while a caller holds the connection. Callers use it both to
    ''' abort a failing fiscal document and as their final cleanup on error.
    ''' </summary>
    Friend Function Vx_CancelDF() As Boolean
        Dim Retorno As UInteger = VmaxHere.Cancelar
        Vx_Closeport()

        If Retorno = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs a Z closing on a freshly opened port. On a non-zero code it shows a message, queries
    ''' the status through Vx_StatusEstado (which may add a more specific message) and sets
    ''' PFNerror. The port is closed on both paths.
    ''' </summary>
    Friend Function Vx_CierreZ() As Boolean
        Vx_Inicia()

        Dim Retorno As UInteger = VmaxHere.ReporteZ
        Dim RTT As Boolean = False
        If Retorno = 0 Then
            PFNerror = False
            RTT = True
        Else
            MsgBox("Ocurrio un Error al intentar realizar el cierre Z", MsgBoxStyle.Critical, "Impresora Fiscal")
            Call Vx_StatusEstado()
            PFNerror = True
        End If
        Vx_Closeport()
        Return RTT

    End Function

    ''' <summary>
    ''' Follows the same sequence and PFNerror handling as Vx_CierreZ, but for the X report.
    ''' </summary>
    Friend Function Vx_CierreX() As Boolean
        Vx_Inicia()

        Dim Retorno As UInteger = VmaxHere.ReporteX
        Dim RTT As Boolean = False
        If Retorno = 0 Then
            PFNerror = False
            RTT = True
        Else
            MsgBox("Ocurrio un Error al intentar realizar el Reporte X", MsgBoxStyle.Critical, "Impresora Fiscal")
            Call Vx_StatusEstado()
            PFNerror = True
        End If
        Vx_Closeport()
        Return RTT
    End Function

    ''' <summary>
    ''' Checks the printer state and mirrors it into PFNerror: a code of 0 clears the flag and
    ''' returns True. On a non-zero code, Vx_StatusEstado asks the printer again, so the status
    ''' command is sent twice. An exception returns False and leaves PFNerror unchanged.
    ''' </summary>
    Friend Function Vx_CheckPrinter() As Boolean

        Try
            Vx_Inicia()
            Dim Retorno As UInteger = VmaxHere.ObtenerEstado()
            Dim pcc As Boolean = False
            If Retorno = 0 Then
                PFNerror = False
                pcc = True

            Else
                ' si hay errores
                Call Vx_StatusEstado()
                PFNerror = True
            End If
            Vx_Closeport()
            Return pcc
        Catch ex As Exception

            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reads the current status code on whatever port is already open and returns it as text, since
    ''' the UInteger converts implicitly. Non-zero codes go through Vx_Errores, which sets PFNerror.
    ''' VX_Legal and Vx_LegNotaCR convert the text back with CDbl and treat anything other than 0 as
    ''' a reason to cancel.
    ''' </summary>
    Public Function Vx_StatusEstado() As String
        Dim strsa As UInteger = VmaxHere.ObtenerEstado
        If strsa > 0 Then Vx_Errores(strsa)
        Return strsa
    End Function

    ''' <summary>
    ''' Maps a status code, passed as text, to PFNerror and user messages. Code "6" is the only one
    ''' that shows a message; any other non-zero code sets PFNerror silently and returns True. "0"
    ''' clears the flag and returns False, but Vx_StatusEstado only calls this with non-zero codes.
    ''' </summary>
    Private Function Vx_Errores(ByVal nerrori As String) As Boolean
        Dim Conte_err As Integer = 0
        PFNerror = True
        If nerrori = "0" Then
            PFNerror = False
            Return False
        ElseIf nerrori = "6" Then
            MsgBox("Impresora No conectada", vbExclamation, "Error " & nerrori)
            Return True
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Opens the port without the usual close-first reset, then sends AbrirCajonDinero with 0 and
    ''' then with 1. Only the second call's result is returned, converted to Boolean.
    ''' </summary>
    Public Function Vx_RJ11() As Boolean
        Vx_OpenPort()
        Dim respbr As Boolean = VmaxHere.AbrirCajonDinero(0)

        respbr = VmaxHere.AbrirCajonDinero(1)

        Vx_Closeport()
        Return respbr
    End Function

    ''' <summary>
    ''' Requests a report between two Z numbers. Each number is forced to four digits: "7" becomes
    ''' "0007", and non-numeric text becomes "0000" through Val. Returns True only on code 0.
    ''' </summary>
    Public Function Vx_Report_NuZeta(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        Vx_Inicia()
        Dim tipo As Short = 2 'vx 2 = cierre z x x  or others
        zeta1 = Format(Val(zeta1), "0000")
        zeta2 = Format(Val(zeta2), "0000")
        Dim Retorno As UInteger = VmaxHere.ReporteMfNumZ(zeta1, zeta2)
        Vx_Closeport()

        If Retorno = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Requests a report between two dates. Slashes are removed, then each string is rebuilt from
    ''' its first two, next two and last four characters, which leaves an eight-character ddMMyyyy
    ''' value unchanged. This relies on the input having a two-digit day and month and a four-digit
    ''' year.
    ''' </summary>
    Friend Function Vx_Report_fECHas(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Vx_Inicia()
        Dim tipo As Short = 2 'vx 2 = cierre z x x  or others

        zeta1 = Replace(zeta1, "/", "")
        zeta2 = Replace(zeta2, "/", "")
        zeta1 = Left(zeta1, 2) & Mid(zeta1, 3, 2) & Right(zeta1, 4)
        zeta2 = Left(zeta2, 2) & Mid(zeta2, 3, 2) & Right(zeta2, 4)
        Dim Retorno As UInteger = VmaxHere.ReporteMfFecha(zeta1, zeta2)
        Vx_Closeport()

        If Retorno = 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Prints a grid as a non-fiscal document. isizes is the paper width in characters and
    ''' HeadersSTR is a pipe-separated list of header lines. MatricesDatos gives the grid column to
    ''' print at each position, and MsizesDatos gives that position's share of the width in percent.
    ''' Dblinea must be a DataGridView, or DirectCast throws before the port is touched.
    ''' </summary>
    Friend Function VX_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean

        Dim dtp As DataGridView = DirectCast(Dblinea, DataGridView)
        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        ' A non-zero code from AbrirDNF ends the call at once with False, before anything has been
        ' printed.
        If Rtn > 0 Then Return False
        Try
            Dim HEADERS() As String = Split(HeadersSTR, "|")

            Dim Retorno As UInteger = VmaxHere.TextoNoFiscal(Left(TituloSTR, isizes))
            For addHH As Integer = 0 To UBound(HEADERS)
                ' Empty header entries, such as those produced by a doubled or trailing pipe, are
                ' skipped. The others are cut to the paper width.
                If Not HEADERS(addHH) = "" Then Retorno = VmaxHere.TextoNoFiscal(Left(HEADERS(addHH), isizes))
            Next
            Dim lastPos As Integer = UBound(MatricesDatos)
            Dim LineDat(lastPos) As String
            For imp_i_3332 As Integer = 0 To dtp.Rows.Count - 1
                Dim printtext_dtfis As String = ""
                For imp_j_3332 As Integer = 0 To lastPos
                    Dim size_col_tx As Integer = MsizesDatos(imp_j_3332)
                    Dim size_col_toSearch As Integer = MatricesDatos(imp_j_3332)
                    ' A zero percentage would give a zero-width column, so it is raised to 1
                    ' percent.
                    If size_col_tx = 0 Then size_col_tx = 1
                    Dim def_longy As Double = isizes / 100
                    ' Column width is percentage × isizes / 100, rounded when assigned to Integer.
                    ' With isizes 48 and 30 percent, 14.4 becomes 14; with isizes 40 and 25
                    ' percent it is exactly 10.
                    Dim maxsize As Integer = size_col_tx * def_longy
                    Dim Right_isnumeric As Boolean = True

                    ' Numeric cells are right-aligned and other cells left-aligned, both padded
                    ' with spaces and cut to the width. Every column is followed by one space, so
                    ' a row is the sum of the widths plus one character per column.
                    If IsNumeric(dtp.Item(size_col_toSearch, imp_i_3332).Value) Then
                        LineDat(imp_j_3332) = Right(Space(maxsize) & dtp.Item(size_col_toSearch, imp_i_3332).Value, maxsize)
                    Else
                        LineDat(imp_j_3332) = Left((dtp.Item(size_col_toSearch, imp_i_3332).Value & Space(maxsize)), maxsize)
                    End If
                    printtext_dtfis &= LineDat(imp_j_3332) & Space(1)
                Next
                Retorno = VmaxHere.TextoNoFiscal(printtext_dtfis)
            Next


            ' A line of three spaces is printed after the rows and before the document is closed.
            Retorno = VmaxHere.TextoNoFiscal(Chr(32) & Chr(32) & Chr(32))


            ' Only the close code decides the result; the codes of the individual text lines are
            ' overwritten without being tested.
            Dim RtnPrint As Integer = VmaxHere.CerrarDNF
            Vx_Closeport()
            If RtnPrint > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Vx_Closeport()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints an operator cash report from a pipe-separated parameter string, reading fields up to
    ''' index 36 of the split. A missing index, or a non-numeric value in one of the CDbl tests,
    ''' raises an exception; the catch then closes the port and returns False.
    ''' </summary>
    Friend Function Vx_OPERADOR(ByVal isizes As Short, ByVal parametros As String, ByVal objtt1 As DataGridView, ByVal objtt2 As DataGridView) As Boolean
        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        If Rtn > 0 Then Return False
        Try
            Dim tparam() As String = Split(parametros, "|")
            'ESTAS SON FILAS PRIMERAS CABECERA------------
            Dim Retorno As UInteger = VmaxHere.TextoNoFiscal("Fecha de Reporte: " & Main.lblfecaja.Text)
            ' StrDup(isizes, "-") draws a full-width rule, which separates each section below.
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Retorno = VmaxHere.TextoNoFiscal("Operador: " & tparam(1))
            Retorno = VmaxHere.TextoNoFiscal("Inicio: " & tparam(2))
            Retorno = VmaxHere.TextoNoFiscal("Cierre: " & tparam(3))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' Label-value lines share one layout: the label padded and cut to isizes - 18
            ' characters, one space, then the value right-aligned in 17 characters, for a total of
            ' isizes. With isizes 40 that is 22 + 1 + 17. Exchange-rate lines appear only when the
            ' rate returned for that currency is positive.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("TASA DE CAMBIO " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), decTot, 1), 17))
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("TASA DE CAMBIO " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), decTot, 1), 17))
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' Most amounts print only when positive. Further down, the base-currency total income,
            ' total outgoings and balance lines, and the grand total, print even when zero.
            If CDbl(tparam(4)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Fondo de Caja en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(4), 17))
            If CDbl(tparam(5)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Fondo de Caja en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(5), 17))
            If CDbl(tparam(6)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Fondo de Caja en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(6), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If CDbl(tparam(7)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Saldo Efectivo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(7), 17))
            If CDbl(tparam(8)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Saldo Efectivo en " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(8), 17))
            If CDbl(tparam(9)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Saldo Efectivo en " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(9), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Retorno = VmaxHere.TextoNoFiscal("- TOTAL DE TRANSACIONES -")
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' The base-currency totals (fields 13 and 16) are printed unconditionally, while the
            ' second and third currency variants depend on their own fields being positive.
            Retorno = VmaxHere.TextoNoFiscal(Left("Total Ingresos " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(13), 17))
            If CDbl(tparam(14)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Total Ingresos " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(14), 17))
            If CDbl(tparam(15)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Total Ingresos " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(15), 17))
            Retorno = VmaxHere.TextoNoFiscal(Left("Total Salidas " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(16), 17))
            If CDbl(tparam(17)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Total Salidas " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(17), 17))
            If CDbl(tparam(18)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Total Salidas " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(18), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Retorno = VmaxHere.TextoNoFiscal("- CUADRE DE CAJA -")
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If CDbl(tparam(19)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Efectivo " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(19), 17)) 'Monto Efectivo
            If CDbl(tparam(20)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Efectivo " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(20), 17)) 'Monto Efectivo
            If CDbl(tparam(21)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Efectivo " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(21), 17)) 'Monto Efectivo
            If CDbl(tparam(22)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Tarjetas Débito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(22), 17)) 'Monto Debito
            If CDbl(tparam(23)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Tarjetas Débito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(23), 17)) 'Monto Debito
            If CDbl(tparam(24)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Tarjetas Débito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(24), 17)) 'Monto Debito
            If CDbl(tparam(25)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Tarjetas Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(25), 17)) 'Monto Credito
            If CDbl(tparam(26)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Tarjetas Crédito " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(26), 17)) 'Monto Credito
            If CDbl(tparam(27)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Tarjetas Crédito " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(27), 17)) 'Monto Credito
            If CDbl(tparam(28)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Transferencias " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(28), 17)) 'Monto Transfer
            If CDbl(tparam(29)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Transferencias " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(29), 17)) 'Monto Transfer
            If CDbl(tparam(30)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Transferencias " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(30), 17)) 'Monto Transfer
            If CDbl(tparam(31)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Por Cobrar" & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(31), 17))
            If CDbl(tparam(32)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Notas de Crédito " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(32), 17))
            If CDbl(tparam(33)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Cheques " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(33), 17))
            If CDbl(tparam(34)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Retenciones " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(34), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' The balance totals take the base currency from field 36, the other two currencies
            ' from fields 10 and 11, and the final all-currency total from field 12. Field order
            ' in parametros therefore does not follow print order.
            Retorno = VmaxHere.TextoNoFiscal(Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(36), 17))
            If CDbl(tparam(10)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(10), 17))
            If CDbl(tparam(11)) > 0 Then Retorno = VmaxHere.TextoNoFiscal(Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(11), 17))
            Retorno = VmaxHere.TextoNoFiscal(Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & tparam(12), 17))


            Dim RtnPrint As Integer = VmaxHere.CerrarDNF
            Vx_Closeport()
            If RtnPrint > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Vx_Closeport()
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Prints a payment receipt as a non-fiscal document. Labels come from a new ReciboDatos
    ''' instance and values from alldata, which must be a ReciboDatosInlude. Each label is paired
    ''' with its value either on one line or on the line above it, and every line is cut to isizes
    ''' characters.
    ''' </summary>
    Friend Function Vx_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean

        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        If Rtn > 0 Then Return False
        Try

            '------------------ABRIR COMPROBANTE DE PAGO---------------------------
            Dim pilar As New ReciboDatos
            Dim wrt As ReciboDatosInlude = CType(alldata, ReciboDatosInlude)
            ' The receipt number comes from the global NreciboX, padded to six digits, so "57"
            ' gives "000057".
            Dim Retorno As UInteger = VmaxHere.TextoNoFiscal(Left(pilar.reciboNro & Format(Val(NreciboX), "000000"), isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.nombre, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(wrt.nombre, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.rifCedula & " " & wrt.rifCedula, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.concepto, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(wrt.concepto, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.fechaEmite & " " & wrt.fechaEmite, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.horaEmite & " " & wrt.horaEmite, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.ambitoDocumento, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(wrt.ambitoDocumentos, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.numeroDocumento, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(wrt.numeroDocumento, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.monedaDoc & " " & wrt.monedaDoc, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.tasaCambioMoneda & " " & wrt.tasaCambioMoneda, isizes))
            ' Optional amount and date lines print only when their value text is non-empty.
            If wrt.fechaInicio <> "" Then Retorno = VmaxHere.TextoNoFiscal(Left(pilar.fechaInicio & " " & wrt.fechaInicio, isizes))
            If wrt.totalDeudaInicial <> "" Then Retorno = VmaxHere.TextoNoFiscal(Left(pilar.totalDeudaInicial & " " & wrt.totalDeudaInicial, isizes))
            If wrt.totalPagosPrevios <> "" Then Retorno = VmaxHere.TextoNoFiscal(Left(pilar.totalPagosPrevios & " " & wrt.totalPagosPrevios, isizes))
            If wrt.totalRecibo <> "" Then Retorno = VmaxHere.TextoNoFiscal(Left(pilar.totalRecibo & " " & wrt.totalRecibo, isizes))
            If wrt.totalDeuda <> "" Then Retorno = VmaxHere.TextoNoFiscal(Left(pilar.totalDeuda & " " & wrt.totalDeuda, isizes))

            '--------------------------MEDIOS DE PAGO EN MONEDA PRIMARIA-------------------
            If wrt.listadoPagosCodif <> "" Then
                Retorno = VmaxHere.TextoNoFiscal(Left(pilar.titulodeMediosPagosCobros, isizes))

                ' listadoPagosCodif holds entries separated by " -!>", with fields separated by
                ' "|". Each entry is rejoined with "-" after every field, so "Efectivo|100" prints
                ' as "Efectivo-100-".
                Dim GenMediosList() As String = Split(wrt.listadoPagosCodif, " -!>")
                For c_mp As Integer = 0 To UBound(GenMediosList)
                    Dim Linst_mp() As String = Split(GenMediosList(c_mp), "|")
                    Dim Cadenamedio As String = ""
                    For c_lp As Integer = 0 To UBound(Linst_mp)
                        Cadenamedio &= Linst_mp(c_lp) & "-"
                    Next
                    If Cadenamedio <> "" Then
                        Retorno = VmaxHere.TextoNoFiscal(Left(Cadenamedio, isizes))

                        ' The rest of a long entry is printed in slices of isizes characters
                        ' until the whole entry has reached the paper.
                        If Cadenamedio.Length > isizes Then
                            Dim contX As Integer
                            Dim final_cont As Integer
                            ' Walks the characters past the first line, counting them in contX. A
                            ' slice is printed each time isizes characters have been counted or
                            ' the last character is reached, starting at ((counter3 - 1) \ isizes)
                            ' * isizes + 1. With isizes 10 and a 25-character entry, slices print
                            ' at counter3 20 and 25, covering characters 11-20 and 21-25.
                            For counter3 As Integer = isizes + 1 To Cadenamedio.Length
                                If contX = isizes - 1 Or counter3 = Cadenamedio.Length Then
                                    final_cont = 1 : contX = 0
                                Else
                                    contX += 1
                                End If
                                If final_cont = 1 Then
                                    Retorno = VmaxHere.TextoNoFiscal(Mid(Cadenamedio, ((counter3 - 1) \ isizes) * isizes + 1, isizes))
                                    final_cont = 0
                                End If
                            Next

                        End If
                    End If
                Next
            End If
            '-------------------------------------------------------
            Retorno = VmaxHere.TextoNoFiscal(Left(pilar.totalRecibo, isizes))

            ' After the payment list, the total label and value print again on separate lines,
            ' followed by the company name and tax ID.
            Retorno = VmaxHere.TextoNoFiscal(Left(wrt.totalRecibo, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes))
            Dim RtnPrint As Integer = VmaxHere.CerrarDNF
            Vx_Closeport()
            If RtnPrint > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints the contents of a text file as a non-fiscal document, with detmon as the file path.
    ''' An empty path prints an empty document. A missing file closes the document and the port and
    ''' returns False.
    ''' </summary>
    Friend Function Vx_ReciboPos(ByVal detmon As String, ByVal isizes As Short) As Boolean

        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        If Rtn > 0 Then Return False
        Try

            ' Comparing a String with Nothing using = treats Nothing and "" as equal, so an empty
            ' path also skips the file block.
            If Not detmon = Nothing Then
                Dim direccionruta_bno As String = detmon
                Dim ThisExiste_bno As Boolean = My.Computer.FileSystem.FileExists(direccionruta_bno)
                If Not ThisExiste_bno Then Rtn = VmaxHere.CerrarDNF : Vx_Closeport() : Return False : Exit Try

                Dim linstring As String = ""
                Try
                    Dim linecounter As String
                    ' Uses file number 1 with the legacy file functions. The Finally block
                    ' releases it even when reading fails, and a read error leaves linstring with
                    ' only the lines read so far.
                    FileOpen(1, direccionruta_bno, OpenMode.Input)
                    Dim valord() As String = New String(6) {}
                    While Not EOF(1)
                        linecounter = LineInput(1)
                        ' Each line is followed by "|", so lines "A" and "B" give "A|B|".
                        linstring &= linecounter & "|"
                    End While

                Catch ex As Exception

                Finally
                    FileClose(1)
                End Try
                ' An empty file gives an empty string. Exit Try then leaves before CerrarDNF and
                ' Vx_Closeport, and the function ends with its default False.
                If linstring = Nothing Then Exit Try
                ' Another "|" is appended before splitting, so "A|B||" splits into A, B, "" and
                ' "". The loop stops one short of the last element, printing A, B and one blank
                ' line.
                Dim tparam() As String = Split(linstring & "|", "|")
                '-------------PRINT--------------------------------
                If VmaxHere.TextoNoFiscal(Left("   ", isizes)) = 0 Then Rtn += 1
                For kj As Integer = 0 To UBound(tparam) - 1
                    If VmaxHere.TextoNoFiscal(Left(tparam(kj), isizes)) = 0 Then Rtn += 1
                Next
                Dim Retorno As UInteger = VmaxHere.TextoNoFiscal(StrDup(5, " "))

            End If

            Dim RtnPrint As Integer = VmaxHere.CerrarDNF
            Vx_Closeport()
            If RtnPrint > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints an order ticket as a non-fiscal document from grid rows. The columns read are 0
    ''' quantity, 1 code, 2 description, 3 unit price, 5 tax name and 16 discount percent. Totals,
    ''' bases and taxes arrive as parameters and are printed, not recomputed.
    ''' </summary>
    Friend Function Vx_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        Dim DataTp As DataGridView = DirectCast(Obji, DataGridView)
        Dim Cantidad_Prf, Precio_Bf, Precio_Btem, Morecio_Btem As Double
        Dim TipoIvaprd_STR As String
        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF

        If Rtn > 0 Then Return False
        Try
            Dim Retorno As UInteger = VmaxHere.TextoNoFiscal("PEDIDO #: " & npedido)
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            Retorno = VmaxHere.TextoNoFiscal(Left(IDpais.ToString & ": " & n2, isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left("CLIENTE: " & n3, isizes))
            Retorno = VmaxHere.TextoNoFiscal("EQUIPO: " & YoSoy)


            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Retorno = VmaxHere.TextoNoFiscal(Left("Descrip...", 10) & Right(Space(isizes - 10) & "Precio", isizes - 10))
            For Printer_proccessing As Integer = 0 To DataTp.Rows.Count - 1
                ' The tax name in column 5 is matched against DevTaxNameSTR 0 to 5, and unknown
                ' names count as exempt.
                Select Case DataTp.Item(5, Printer_proccessing).Value
                    Case DevTaxNameSTR(0) 'exento
                        TipoIvaprd_STR = "(E)"
                    Case DevTaxNameSTR(1) 'tax general
                        TipoIvaprd_STR = Iva1 & "%"
                    Case DevTaxNameSTR(2)
                        TipoIvaprd_STR = Iva2 & "%"
                    Case DevTaxNameSTR(3)
                        TipoIvaprd_STR = Iva3 & "%"
                    Case DevTaxNameSTR(4)
                        TipoIvaprd_STR = 0 & "%"
                    Case DevTaxNameSTR(5)
                        TipoIvaprd_STR = "P"
                    Case Else
                        TipoIvaprd_STR = "(E)"
                End Select


                ' A non-numeric discount cell is treated as no discount.
                If IsNumeric(DataTp.Item(16, Printer_proccessing).Value) Then Morecio_Btem = CDbl(DataTp.Item(16, Printer_proccessing).Value) Else Morecio_Btem = 0 'descuento en articulo 
                ' Computes the unit price after the row discount, then the line total. Price 200
                ' with 10 percent gives 180, and quantity 3 gives 540.
                Precio_Bf = ((CDbl(DataTp.Item(3, Printer_proccessing).Value) - CDbl(DataTp.Item(3, Printer_proccessing).Value) * Morecio_Btem / 100))
                Cantidad_Prf = CDbl(DataTp.Item(0, Printer_proccessing).Value) * Precio_Bf
                Dim CodeX As String = DataTp.Item(2, Printer_proccessing).Value

                ' When Fis1 is set, the printed text is code and description joined by "-".
                If Fis1 Then CodeX = DataTp.Item(1, Printer_proccessing).Value.ToString & "-" & DataTp.Item(2, Printer_proccessing).Value
                ' Only two markers reach the paper: "(E)" for exempt and "(G)" for any other rate,
                ' including the "P" and 0% cases.
                Dim Descrig As String = "(G)"
                If TipoIvaprd_STR = "(E)" Then Descrig = "(E)"
                ' Rows with zero or negative quantity are printed as plain text lines.
                If CDbl(DataTp.Item(0, Printer_proccessing).Value) <= 0 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left(CodeX, isizes))
                Else
                    ' Wide paper (more than 77 columns) puts quantity, text, marker, unit price
                    ' and total on one line: 9 + 1 + (isizes - 44) + 1 + 3 + 1 + 14 + 1 + 14 =
                    ' isizes. Narrow paper prints a single line for quantity 1; for other
                    ' quantities it prints a "qty x price" line above the text and total.
                    If isizes > 77 Then
                        Retorno = VmaxHere.TextoNoFiscal(Right(Space(9) & My_Formati(CDbl(DataTp.Item(0, Printer_proccessing).Value), 3, 0), 9) & " " & Left(CodeX.ToUpper & Space(isizes - 44), isizes - 44) & " " & Descrig & " " & Right(Space(14) & Format(Precio_Bf, "#,##0.00"), 14) & " " & Right(Space(14) & Format(Cantidad_Prf, "#,##0.00"), 14))
                    Else
                        If CDbl(DataTp.Item(0, Printer_proccessing).Value) = 1 Then
                            Retorno = VmaxHere.TextoNoFiscal(Left(CodeX & Space(isizes), isizes - 22) & " " & Descrig & " " & Right(Space(17) & Mone.ToString & Format(Precio_Bf, "#,##0.00"), 17))
                        Else
                            Retorno = VmaxHere.TextoNoFiscal(My_Formati(CDbl(DataTp.Item(0, Printer_proccessing).Value), 3, 0) & " x " & Mone.ToString & Format(Precio_Bf, "#,##0.00"))
                            Retorno = VmaxHere.TextoNoFiscal(Left(CodeX & Space(isizes), isizes - 22) & " " & Descrig & " " & Right(Space(17) & Mone.ToString & Format(Cantidad_Prf, "#,##0.00"), 17))
                        End If
                    End If
                End If
                ' When positive, the row discount percentage is printed on its own line below the
                ' item.
                If Morecio_Btem > 0 Then Retorno = VmaxHere.TextoNoFiscal("Descuento en Producto " & Morecio_Btem & "% ")
            Next

            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Retorno = VmaxHere.TextoNoFiscal(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            If prdes > 0 Then
                Dim varR003 As String = Format(CDbl(prdes), "00.00")
                Retorno = VmaxHere.TextoNoFiscal(Left("DESCUENTO " & varR003 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim varR002 As String = Format(CDbl(prRec), "00.00")
                Retorno = VmaxHere.TextoNoFiscal(Left("RECARGO " & varR002 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            If be > 0 Then
                Retorno = VmaxHere.TextoNoFiscal(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If
            'MONTOS PARCIALES
            If b1 > 0 Then

                ' Tax lines use the same isizes - 18 / 17 layout as the subtotal. Every rate is
                ' labelled "G" with its percentage from Iva1, Iva2 or Iva3.
                Retorno = VmaxHere.TextoNoFiscal(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                Retorno = VmaxHere.TextoNoFiscal(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then

                Retorno = VmaxHere.TextoNoFiscal(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                Retorno = VmaxHere.TextoNoFiscal(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                Retorno = VmaxHere.TextoNoFiscal(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                Retorno = VmaxHere.TextoNoFiscal(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' Padding to isizes - 19 plus two spaces keeps the total line at isizes characters,
            ' the same width as the other totals.
            Retorno = VmaxHere.TextoNoFiscal(Left("TOTAL " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(TotalDoc, "#,##0.00"), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            Dim RtnPrint As Integer = VmaxHere.CerrarDNF
            Vx_Closeport()
            If RtnPrint > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    Friend Function Vx_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional opt As Integer = 4) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reprints stored documents starting from desde. An empty desde returns False before any port
    ''' action. eltipo values 1 to 4 pass through as the mode, and any other value becomes 0.
    ''' </summary>
    Friend Function Vx_Auditoria(ByVal desde As String, ByVal eltipo As Short) As Boolean
        If desde = "" Then Return False : Exit Function

        Vx_Inicia()
        Dim modoConfig As Short

        If eltipo = 1 Then
            modoConfig = 1
        ElseIf eltipo = 2 Then
            modoConfig = 2
        ElseIf eltipo = 3 Then
            modoConfig = 3
        ElseIf eltipo = 4 Then
            modoConfig = 4
        Else
            modoConfig = 0
        End If
        Dim Retorno As UInteger = VmaxHere.ReimprimirDocumento(modoConfig, desde)
        Vx_Closeport()

        If Retorno = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sets the printer clock. After slashes are removed, the date keeps its first four and last
    ''' four characters, so "dd/MM/yyyy" becomes ddMMyyyy. After colons are removed, the time keeps
    ''' its first four digits, so "HH:mm:ss" becomes HHmm. The thread pauses 700 ms after the
    ''' command before the port is closed, and any exception shows a generic message and returns
    ''' False.
    ''' </summary>
    Friend Function Vx_CambiarFecha(ByVal cfecha As String, ByVal chora As String) As Boolean
        Try
            cfecha = Replace(cfecha, "/", "")
            cfecha = Left(cfecha, 4) & Right(cfecha, 4)
            chora = Replace(chora, ":", "")
            chora = Left(chora, 4)
            Vx_Inicia()
            Dim Retorno_valor As UInteger = VmaxHere.ConfigurarFechaHora(cfecha, chora)
            Threading.Thread.Sleep(700)
            Vx_Closeport()

            If Retorno_valor = 0 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            MsgBox("Ha ocurrido un error", vbInformation + vbOKOnly, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    Friend Function Vx_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String, ByVal isizes As Short) As Boolean
        Vx_Inicia()
        Dim Retorno_valor As Integer = VmaxHere.ConfigurarLineasEncabezado(1, Left(t1, isizes))

        If Retorno_valor = 0 Then
            Retorno_valor = VmaxHere.ConfigurarLineasEncabezado(2, Left(t2, isizes))
            Retorno_valor = VmaxHere.ConfigurarLineasEncabezado(3, Left(t3, isizes))
            Retorno_valor = VmaxHere.ConfigurarLineasEncabezado(4, Left(t4, isizes))
            Retorno_valor = VmaxHere.ConfigurarLineasEncabezado(5, Left(t5, isizes))

            Retorno_valor = VmaxHere.ConfigurarLineasEncabezado(6, Left(t6, isizes))
            Vx_Closeport()

            Return True
        Else
            Vx_Closeport()
            Return False
        End If
    End Function


    Friend Function Vx_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String, ByVal isizes As Short) As Boolean
        Vx_Inicia()
        Dim Resp_Modo As Integer = VmaxHere.ConfigurarLineasCola(1, Left(t1, isizes))

        If Resp_Modo = 0 Then
            Resp_Modo = VmaxHere.ConfigurarLineasCola(2, Left(t2, isizes))
            Resp_Modo = VmaxHere.ConfigurarLineasCola(3, Left(t3, isizes))
            Resp_Modo = VmaxHere.ConfigurarLineasCola(4, Left(t4, isizes))
            Vx_Closeport()

            Return True
        Else
            Vx_Closeport()
            Return False
        End If
    End Function


    ''' <summary>
    ''' Prints one text line as a complete non-fiscal document; the result follows the CerrarDNF
    ''' code.
    ''' </summary>
    Friend Function Vx_PrintText(ByVal textTest As String) As Boolean

        Vx_Inicia()
        Dim dfn As Integer = VmaxHere.AbrirDNF
        If dfn > 0 Then Return False
        Try

            Dim Retorno As UInteger = VmaxHere.TextoNoFiscal(textTest)

            dfn = VmaxHere.CerrarDNF
            Vx_Closeport()
            If dfn > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Vx_Closeport()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Issues a fiscal invoice, and the order of steps matters: status check, AbrirCF, header text,
    ''' one Item per grid row, optional surcharge item, optional global discount, subtotal, payment,
    ''' payment detail lines, then Cerrar. Any failure from AbrirCF onward goes through Vx_CancelDF,
    ''' which also closes the port, and returns False. The grid columns read are 0 quantity, 2
    ''' description, 3 unit price and 5 tax name.
    ''' </summary>
    Friend Function VX_Legal(ByVal det_Pago As String,
                             ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double,
                             ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                             ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                             ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                             ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
                             ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String,
                             ByVal nota2 As String, ByVal isizes As Integer, ByVal NmontoIGTF As Double) As Boolean
        Dim DataTp As DataGridView = DirectCast(Obji, DataGridView)

        Vx_Inicia()

        PFNerror = False
        ' The status is read on the port just opened. Any non-zero code cancels a possibly pending
        ' document and aborts before anything is issued.
        Dim codeRtn As Double = CDbl(Vx_StatusEstado())
        If codeRtn <> 0 Then
            Vx_CancelDF()
            Return False
            Exit Function
        End If
        If PFNerror Then Exit Function

        ' An empty ID (Nothing or "") replaces both the name and the ID with "N/A".
        If cii = Nothing Then clinti = "N/A" : cii = "N/A"

        ' Opens the fiscal document as type "1", with the name cut to 120 characters and the ID to
        ' 12.
        Dim Retorno As UInteger = VmaxHere.AbrirCF(Left(clinti, 120), Left(cii, 12), "1", "", "", "", "", isizes)
        ' The invoice number is read from the component right after AbrirCF and stored in
        ' NFacturaGeneral before the result code is tested.
        NFacturaGeneral = VmaxHere.RetornoAbrirFactura.uiNumeroFactura

        If Retorno > 0 Then
            Vx_CancelDF()
            PFNerror = True
            Return False
            Exit Function
        End If
        Retorno = 0
        If Not diri = Nothing Then
            Retorno = VmaxHere.TextoNoFiscal(Left(diri.ToUpper, isizes))
            ' An address longer than one line gets a second line with the next isizes characters;
            ' anything beyond twice isizes is not printed.
            If diri.Length > isizes Then Retorno = VmaxHere.TextoNoFiscal(Mid(diri, isizes + 1, isizes))

        End If
        If Not tili = Nothing Then Retorno = VmaxHere.TextoNoFiscal("Telf." & Left(tili.ToUpper, isizes))
        Retorno = VmaxHere.TextoNoFiscal(Left(mensajeNuevo, isizes))
        ' The contributor-type text is printed only when IsContribuyente is False.
        If Not IsContribuyente Then Retorno = VmaxHere.TextoNoFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        If Cond_pago Then
            Retorno = VmaxHere.TextoNoFiscal(Left("CREDITO, Vence: " & FechaVence, isizes))
        Else
            Retorno = VmaxHere.TextoNoFiscal("VENTA DE CONTADO")
        End If
        Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

        '-----------DETALLES------------------

        Try
            Dim Precio_Bf, Precio_Btem, Cantidad_Prf, Morecio_Btem As Double
            Dim TipoIvaprd_STR As String
            Dim Tot_iva1, Tot_iva2, Tot_iva3, Tot_ByOtrOS, TeXE As Double

            ' Each row adds its price × quantity into a running total for its tax code: "0"
            ' exempt, "1" to "3" the three rates, "4" other taxes. These totals feed only the
            ' discount split below. A name equal to DevTaxNameSTR(4) has no case of its own, so it
            ' falls into Case Else as exempt.
            For Printer_proccessing As Integer = 0 To DataTp.Rows.Count - 1
                Precio_Bf = CDbl(DataTp.Item(3, Printer_proccessing).Value)
                Cantidad_Prf = CDbl(Precio_Bf * CDbl(DataTp.Item(0, Printer_proccessing).Value))
                Select Case DataTp.Item(5, Printer_proccessing).Value

                    Case DevTaxNameSTR(0) 'exento
                        TipoIvaprd_STR = "0"
                        TeXE += Cantidad_Prf
                    Case DevTaxNameSTR(1) 'tax (general)
                        TipoIvaprd_STR = "1"
                        Tot_iva1 += Cantidad_Prf
                    Case DevTaxNameSTR(2) 'tax red
                        TipoIvaprd_STR = "2"
                        Tot_iva2 += Cantidad_Prf
                    Case DevTaxNameSTR(3) 'tax add
                        TipoIvaprd_STR = "3"

                        Tot_iva3 += Cantidad_Prf
                    Case DevTaxNameSTR(5) 'por otros impuestos
                        TipoIvaprd_STR = "4"
                        Tot_ByOtrOS += Cantidad_Prf
                    Case Else
                        TipoIvaprd_STR = "0"
                        TeXE += Cantidad_Prf
                End Select


                Retorno = 0
                ' Rows with zero or negative quantity are sent as text cut to 48 characters
                ' instead of as items.
                If CDbl(DataTp.Item(0, Printer_proccessing).Value) <= 0 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left(DataTp.Item(2, Printer_proccessing).Value, 48))
                Else
                    ' NO SERIAL NUMBER

                    Dim ParaCantidadProducto As String = Format(CDbl(DataTp.Item(0, Printer_proccessing).Value), "0.000")
                    ' Quantity and price are formatted with three and two decimals, and any comma
                    ' becomes a dot, so 2.5 becomes "2.500" even under a decimal-comma culture. A
                    ' failing item sets PFNerror but the loop continues, and the document is
                    ' cancelled after the loop.
                    Retorno = VmaxHere.Item(DataTp.Item(2, Printer_proccessing).Value, Replace(ParaCantidadProducto, ",", "."), Replace(Format(CDbl(Precio_Bf), "0.00"), ",", "."), TipoIvaprd_STR, 1, isizes)
                    If Retorno > 0 Then PFNerror = True
                End If
            Next
            Retorno = 0
            ' Exit Try leaves the block after the cancel, and the function then ends with its
            ' default False.
            If PFNerror Then Vx_CancelDF() : Exit Try

            If Tot_Recargo > 0 Then
                Dim def As String = Format(CDbl(prRec), "00.00")
                Dim cantd As String = Format(CDbl(1), "0.000")
                ' The surcharge is sent as one exempt item with quantity 1, its description cut to
                ' 20 characters, for example "SERVICIO (10.00 %)".
                Retorno = VmaxHere.Item(Left("SERVICIO " & "(" & def & " %)", 20), Replace(CStr(cantd), ",", "."), Replace(Format(CDbl(Tot_Recargo), "0.00"), ",", "."), "0", 1, isizes)
                If Retorno > 0 Then PFNerror = True
            End If
            Retorno = 0
            If PFNerror Then Vx_CancelDF() : Exit Try


            ' The global discount is split per tax group as group total × percent / 100: a rate-1
            ' total of 1000 with 5 percent gives "50.00". DescuentoCF receives the exempt, rate 1,
            ' rate 2, rate 3 and other-tax amounts in that order.
            If prdes > 0 Then
                Dim varR002 As String = Format(CDbl(prdes), "00.00")
                Dim descs(6) As String

                descs(0) = Replace(Format(Tot_iva1 * prdes / 100, "0.00"), ",", ".")
                descs(1) = Replace(Format(Tot_iva2 * prdes / 100, "0.00"), ",", ".")
                descs(2) = Replace(Format(Tot_iva3 * prdes / 100, "0.00"), ",", ".")
                descs(3) = Replace(Format(TeXE * prdes / 100, "0.00"), ",", ".")
                descs(4) = Replace(Format(Tot_ByOtrOS * prdes / 100, "0.00"), ",", ".")
                descs(5) = Replace(Format(Tot_ByOtrOS * prdes / 100, "0.00"), ",", ".")

                Retorno = VmaxHere.DescuentoCF("Descuento " & varR002 & " %", descs(3), descs(0), descs(1), descs(2), descs(5))
                If Retorno > 0 Then
                    Retorno = Vx_CancelDF
                    PFNerror = True
                    Return False : Exit Function
                End If
            End If

            ' With an IGTF amount, the subtotal is requested with that amount, zero-padded to
            ' twelve integer digits plus two decimals and with commas removed. If that command
            ' fails, SubtotalT_sinRetorno is tried with the same value before giving up.
            If NmontoIGTF > 0 Then
                Dim montoigtf As String = Replace(Format(CDbl(NmontoIGTF), "000000000000.00"), ",", "")
                Retorno = VmaxHere.SubtotalT(montoigtf)
                If Retorno > 0 Then
                    Retorno = VmaxHere.SubtotalT_sinRetorno(montoigtf)
                End If
            Else
                Retorno = VmaxHere.Subtotal
            End If
            If Retorno > 0 Then
                Retorno = Vx_CancelDF()
                PFNerror = True
                Return False : Exit Function
            End If

            If PFNerror Then Vx_CancelDF() : Exit Try
            Retorno = 0

            ' One PagoCF call registers the whole payment Mipago1, with det_Pago cut to 20
            ' characters as its description. The breakdown by payment method is printed afterwards
            ' only as text, by VX_MediosPagos.
            Retorno = VmaxHere.PagoCF(Replace(Format(Mipago1, "0.00"), ",", "."), Left(det_Pago, 20), 1)
            If Retorno > 0 Then
                Vx_CancelDF()
                Return False : Exit Function
            End If


            Call VX_MediosPagos(MontosPagados, MontosPagadosDet, NmontoIGTF)
            ' FisMsgDynamic prints on up to two lines when it holds more than two characters.
            If FisMsgDynamic.Length > 2 Then
                Retorno = VmaxHere.TextoNoFiscal(Left(FisMsgDynamic.ToString, isizes))
                If FisMsgDynamic.Length > isizes Then Retorno = VmaxHere.TextoNoFiscal(Mid(FisMsgDynamic.ToString, isizes + 1, isizes))
            End If

            If mensajeNuevo.Length > 1 Then Retorno = VmaxHere.TextoNoFiscal(Left(mensajeNuevo, isizes))
            ' The Transporte text, with CajasBul appended and passed through ReemP, is printed
            ' after a "Huesped: " label.
            If Not Transporte = Nothing Then Retorno = VmaxHere.TextoNoFiscal(Left("Huesped: " & ReemP(Transporte & " " & CajasBul), isizes))
            Retorno = 0

            ' Cerrar ends the fiscal document, and a failure here also cancels it.
            Retorno = VmaxHere.Cerrar
            If Retorno > 0 Then
                Vx_CancelDF()
                Return False : Exit Function
            End If

            Vx_Closeport()

            If PFNerror = False Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception during the item or closing stages shows a message, cancels the
            ' document, sets PFNerror and closes the port again.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical + vbOKOnly, "Error al facturar")
            Vx_CancelDF()
            PFNerror = True
            Vx_Closeport()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Issues a credit note with the same sequence and failure handling as VX_Legal, with these
    ''' differences: AbrirCF uses type "2"; items are sent with ItemDev; the number goes to
    ''' NCreditoGeneral; a seller line is printed; and no "Huesped" line is printed.
    ''' </summary>
    Friend Function Vx_LegNotaCR(ByVal det_Pago As String,
                             ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal prdes As Double,
                             ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                             ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                             ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                             ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
                             ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String,
                             ByVal nota2 As String, ByVal serialprt1 As String, ByVal isizes As Integer, ByVal NmontoIGTF As Double) As Boolean
        Dim DataTp As DataGridView = DirectCast(Obji, DataGridView)

        Vx_Inicia()

        PFNerror = False
        Dim codeRtn As Double = CDbl(Vx_StatusEstado())
        If codeRtn <> 0 Then
            Vx_CancelDF()
            Return False
            Exit Function
        End If

        If PFNerror Then Exit Function

        If cii = Nothing Then clinti = "N/A" : cii = "N/A"

        ' Type "2" opens a credit note. The affected invoice nota1, the printer serial serialprt1,
        ' the date nota2 without slashes and a fixed time "12:00" travel with the opening call, so
        ' they are set before any item is sent.
        Dim Retorno As UInteger = VmaxHere.AbrirCF(Left(clinti, 120), Left(cii, 12), "2", nota1, serialprt1, Replace(nota2, "/", ""), "12:00", isizes)


        NCreditoGeneral = VmaxHere.RetornoAbrirFactura.uiNumeroFactura

        If Retorno > 0 Then
            Vx_CancelDF()
            PFNerror = True
            Return False
            Exit Function
        End If

        Retorno = 0
        If Not diri = Nothing Then
            Retorno = VmaxHere.TextoNoFiscal(Left(diri.ToUpper, isizes))
            If diri.Length > isizes Then Retorno = VmaxHere.TextoNoFiscal(Mid(diri, isizes + 1, isizes))

        End If
        If Not tili = Nothing Then Retorno = VmaxHere.TextoNoFiscal("Telf." & Left(tili.ToUpper, isizes))
        Retorno = VmaxHere.TextoNoFiscal(Left(mensajeNuevo, isizes))

        ' The seller line appears only when the name has more than two characters.
        If vendedor.Length > 2 Then Retorno = VmaxHere.TextoNoFiscal(Left("Vendedor: " & vendedor, isizes))

        If Not IsContribuyente Then Retorno = VmaxHere.TextoNoFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        If Cond_pago Then
            Retorno = VmaxHere.TextoNoFiscal(Left("CREDITO, Vence: " & FechaVence, isizes))
        Else
            Retorno = VmaxHere.TextoNoFiscal("VENTA DE CONTADO")
        End If
        Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

        '-----------DETALLES------------------

        Try
            Dim Precio_Bf, Precio_Btem, Cantidad_Prf, Morecio_Btem As Double
            Dim TipoIvaprd_STR As String
            Dim Tot_iva1, Tot_iva2, Tot_iva3, Tot_ByOtrOS, TeXE As Double

            For Printer_proccessing As Integer = 0 To DataTp.Rows.Count - 1
                Precio_Bf = CDbl(DataTp.Item(3, Printer_proccessing).Value)
                Cantidad_Prf = CDbl(Precio_Bf * CDbl(DataTp.Item(0, Printer_proccessing).Value))
                Select Case DataTp.Item(5, Printer_proccessing).Value

                    Case DevTaxNameSTR(0) 'exento
                        TipoIvaprd_STR = "0"
                        TeXE += Cantidad_Prf
                    Case DevTaxNameSTR(1) 'tax (general)
                        TipoIvaprd_STR = "1"
                        Tot_iva1 += Cantidad_Prf
                    Case DevTaxNameSTR(2) 'tax red
                        TipoIvaprd_STR = "2"
                        Tot_iva2 += Cantidad_Prf
                    Case DevTaxNameSTR(3) 'tax add
                        TipoIvaprd_STR = "3"

                        Tot_iva3 += Cantidad_Prf
                    Case DevTaxNameSTR(5) 'por otros impuestos
                        TipoIvaprd_STR = "4"
                        Tot_ByOtrOS += Cantidad_Prf

                    Case Else
                        TipoIvaprd_STR = "0"
                        TeXE += Cantidad_Prf
                End Select

                Retorno = 0
                If CDbl(DataTp.Item(0, Printer_proccessing).Value) <= 0 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left(DataTp.Item(2, Printer_proccessing).Value, 48))
                Else
                    ' NO SERIAL NUMBER

                    Dim ParaCantidadProducto As String = Format(CDbl(DataTp.Item(0, Printer_proccessing).Value), "0.000")
                    ' ItemDev takes the same arguments as Item in VX_Legal: description, quantity
                    ' with three decimals, price with two decimals (both with dot separators), tax
                    ' code and isizes.
                    Retorno = VmaxHere.ItemDev(DataTp.Item(2, Printer_proccessing).Value, Replace(ParaCantidadProducto, ",", "."), Replace(Format(CDbl(Precio_Bf), "0.00"), ",", "."), TipoIvaprd_STR, 1, isizes)
                    If Retorno > 0 Then PFNerror = True
                End If
            Next
            Retorno = 0
            If PFNerror Then Vx_CancelDF() : Exit Try

            If Tot_Recargo > 0 Then
                Dim def As String = Format(CDbl(prRec), "00.00")
                Dim cantd As String = Format(CDbl(1), "0.000")
                Retorno = VmaxHere.ItemDev(Left("SERVICIO " & "(" & def & " %)", 20), Replace(CStr(cantd), ",", "."), Replace(Format(CDbl(Tot_Recargo), "0.00"), ",", "."), "0", 1, isizes)
                If Retorno > 0 Then PFNerror = True
            End If
            Retorno = 0
            If PFNerror Then Vx_CancelDF() : Exit Try

            If prdes > 0 Then
                Dim varR002 As String = Format(CDbl(prdes), "00.00")
                Dim descs(6) As String

                descs(0) = Replace(Format(Tot_iva1 * prdes / 100, "0.00"), ",", ".")
                descs(1) = Replace(Format(Tot_iva2 * prdes / 100, "0.00"), ",", ".")
                descs(2) = Replace(Format(Tot_iva3 * prdes / 100, "0.00"), ",", ".")
                descs(3) = Replace(Format(TeXE * prdes / 100, "0.00"), ",", ".")
                descs(4) = Replace(Format(Tot_ByOtrOS * prdes / 100, "0.00"), ",", ".")
                descs(5) = Replace(Format(Tot_ByOtrOS * prdes / 100, "0.00"), ",", ".")

                Retorno = VmaxHere.DescuentoCF("Descuento " & varR002 & " %", descs(3), descs(0), descs(1), descs(2), descs(5))
                If Retorno > 0 Then
                    Retorno = Vx_CancelDF
                    PFNerror = True
                    Return False : Exit Function
                End If
            End If


            If NmontoIGTF > 0 Then
                Dim montoigtf As String = Replace(Format(CDbl(NmontoIGTF), "000000000000.00"), ",", "")
                Retorno = VmaxHere.SubtotalT(montoigtf)
                If Retorno > 0 Then
                    Retorno = VmaxHere.SubtotalT_sinRetorno(montoigtf)
                End If
            Else
                Retorno = VmaxHere.Subtotal
            End If

            If Retorno > 0 Then
                Retorno = Vx_CancelDF()
                PFNerror = True
                Return False : Exit Function
            End If

            If PFNerror Then Vx_CancelDF() : Exit Try
            Retorno = 0

            Retorno = VmaxHere.PagoCF(Replace(Format(Mipago1, "0.00"), ",", "."), Left(det_Pago, 20), 1)
            If Retorno > 0 Then
                Vx_CancelDF()
                Return False : Exit Function
            End If


            Call VX_MediosPagos(MontosPagados, MontosPagadosDet, NmontoIGTF)
            If FisMsgDynamic.Length > 2 Then
                Retorno = VmaxHere.TextoNoFiscal(Left(FisMsgDynamic.ToString, isizes))
                If FisMsgDynamic.Length > isizes Then Retorno = VmaxHere.TextoNoFiscal(Mid(FisMsgDynamic.ToString, isizes + 1, isizes))
            End If

            If mensajeNuevo.Length > 1 Then Retorno = VmaxHere.TextoNoFiscal(Left(mensajeNuevo, isizes))

            Retorno = 0

            Retorno = VmaxHere.Cerrar
            If Retorno > 0 Then
                Vx_CancelDF()
                Return False : Exit Function
            End If

            Vx_Closeport()

            If PFNerror = False Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The exception path cancels through Vx_CancelDF, which closes the port, and sets
            ' PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical + vbOKOnly, "Error al facturar")
            Vx_CancelDF()
            PFNerror = True
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Prints a non-fiscal copy numbered nrft: an invoice when itipo is 0, a credit note when itipo
    ''' is 1, or a debit note for any other itipo. Company data is centred at the top, and the
    ''' document block prints before and again after the client block, followed by item rows, totals
    ''' and payment text. Amounts come from the parameters; only the row totals are computed here.
    ''' </summary>
    Friend Function Vx_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoTotalPropio As Double, ByVal prdes As Double,
                                 ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean,
                             ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                             ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                             ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double,
                             ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String,
                             ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim DataTp As DataGridView = DirectCast(Obji, DataGridView)
        Dim Cantidad_Prf, Precio_Bf, Precio_Btem, Morecio_Btem As Double

        Dim Str_TAxPrf As String
        Dim sbcash As New System.Text.StringBuilder

        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF

        If Rtn > 0 Then Return False
        Try
            ' Centring pads with (isizes - text length) / 2 spaces, rounded by CInt, so with
            ' isizes 40 a six-character heading gets 17 spaces. Name, address and phone are
            ' centred by their length cut to isizes but printed cut to 78 characters.
            Dim Retorno As UInteger = VmaxHere.TextoNoFiscal(Space(CInt((isizes - "SENIAT".Length) / 2)) & "SENIAT")

            Retorno = VmaxHere.TextoNoFiscal(Space(CInt((isizes - RifEmpresa.ToString.Length) / 2)) & RifEmpresa.ToString)
            Retorno = VmaxHere.TextoNoFiscal(Space(CInt((isizes - Left(NombreEmpresa.ToString, isizes).Length) / 2)) & Left(NombreEmpresa.ToString, 78))
            Retorno = VmaxHere.TextoNoFiscal(Space(CInt((isizes - Left(DirEmpresa.ToString, isizes).Length) / 2)) & Left(DirEmpresa.ToString, 78))
            Retorno = VmaxHere.TextoNoFiscal(Space(CInt((isizes - Left(TelEmpresa.ToString, isizes).Length) / 2)) & Left(TelEmpresa.ToString, 78))
            Retorno = VmaxHere.TextoNoFiscal(" ")
            If itipo = 0 Then
                ' "FACTURA: " (9 characters), isizes - 17 spaces and the eight-digit number add up
                ' to isizes. The note headers use 16 characters plus isizes - 24 spaces for the
                ' same total.
                Retorno = VmaxHere.TextoNoFiscal("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                Retorno = VmaxHere.TextoNoFiscal("FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                'nota credito
                Retorno = VmaxHere.TextoNoFiscal("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                Retorno = VmaxHere.TextoNoFiscal("FECHA: " & FechaEmite)
                ' Wide paper puts the affected invoice, its date and the printer serial on one
                ' line; narrow paper uses three lines.
                If isizes > 77 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACTURA AFECTADA: " & nota1, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("DE FECHA: " & nota2, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                'nota debito
                Retorno = VmaxHere.TextoNoFiscal("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                Retorno = VmaxHere.TextoNoFiscal("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACTURA AFECTADA: " & nota1, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("DE FECHA: " & nota2, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If
            If Not clinti = Nothing Then Retorno = VmaxHere.TextoNoFiscal("CLIENTE: " & Left(clinti, isizes - 9))
            ' A name longer than isizes - 9 continues on a second line, uppercased, starting at
            ' character isizes - 8.
            If Not clinti = Nothing AndAlso clinti.Length > isizes - 9 Then Retorno = VmaxHere.TextoNoFiscal(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            If Not cii = Nothing Then Retorno = VmaxHere.TextoNoFiscal(Left(IDpais.ToString & ": " & cii, isizes))
            If Not diri = Nothing Then Retorno = VmaxHere.TextoNoFiscal(Left(diri, isizes))
            If Not diri = Nothing AndAlso diri.Length > isizes Then Retorno = VmaxHere.TextoNoFiscal(Mid(diri, isizes + 1, isizes))
            If Not tili = Nothing Then Retorno = VmaxHere.TextoNoFiscal(Left("Tlf: " & tili, isizes))
            Dim linepedeido As String = ""
            ' Message and order number are cut to 19 characters plus two spaces, which leaves
            ' isizes - 21 characters for the seller.
            linepedeido = Left(mensajeNuevo & " " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then linepedeido &= Left("Vend: " & vendedor, isizes - 21)
            Retorno = VmaxHere.TextoNoFiscal(linepedeido)
            If Cond_pago Then
                Retorno = VmaxHere.TextoNoFiscal(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                Retorno = VmaxHere.TextoNoFiscal("VENTA DE CONTADO")
            End If

            If itipo = 0 Then
                Retorno = VmaxHere.TextoNoFiscal("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                Retorno = VmaxHere.TextoNoFiscal("FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                'nota credito
                Retorno = VmaxHere.TextoNoFiscal("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                Retorno = VmaxHere.TextoNoFiscal("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACTURA AFECTADA: " & nota1, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("DE FECHA: " & nota2, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                'nota debito
                Retorno = VmaxHere.TextoNoFiscal("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                Retorno = VmaxHere.TextoNoFiscal("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Retorno = VmaxHere.TextoNoFiscal(Left("FACTURA AFECTADA: " & nota1, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("DE FECHA: " & nota2, isizes))
                    Retorno = VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If

            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            For Printer_proccessing As Integer = 0 To DataTp.Rows.Count - 1

                Dim dfexx As String
                ' Only DevTaxNameSTR 0 to 3 are distinguished here; every other tax name is marked
                ' exempt.
                Select Case DataTp.Item(5, Printer_proccessing).Value
                    Case DevTaxNameSTR(0) 'exento
                        dfexx = "(E)"
                    Case DevTaxNameSTR(1) 'tax general
                        dfexx = Iva1 & "%"
                    Case DevTaxNameSTR(2)
                        dfexx = Iva2 & "%"
                    Case DevTaxNameSTR(3)
                        dfexx = Iva3 & "%"
                    Case Else
                        dfexx = "(E)"
                End Select

                Precio_Bf = CDbl(DataTp.Item(3, Printer_proccessing).Value)

                Cantidad_Prf = Precio_Bf * CDbl(DataTp.Item(0, Printer_proccessing).Value)

                Dim CodeX As String = DataTp.Item(2, Printer_proccessing).Value
                If Fis1 Then CodeX = DataTp.Item(1, Printer_proccessing).Value.ToString & "-" & DataTp.Item(2, Printer_proccessing).Value
                Dim Descrig As String = "(G)"
                If dfexx = "(E)" Then Descrig = "(E)"
                If CDbl(DataTp.Item(0, Printer_proccessing).Value) <= 0 Then
                    Retorno = VmaxHere.TextoNoFiscal(Left(CodeX, isizes))
                Else


                    If isizes > 77 Then
                        ' The wide layout is 9 + 1 + 38 + 1 + 3 + 1 + 13 + 1 + 13 = 80 characters,
                        ' whatever isizes is.
                        Retorno = VmaxHere.TextoNoFiscal(Right(Space(9) & My_Formati(CDbl(DataTp.Item(0, Printer_proccessing).Value), 3, 0), 9) & " " & Left(CodeX.ToUpper & Space(38), 38) & " " & Descrig & " " & Right(Space(13) & Format(Precio_Bf, "#,##0.00"), 13) & " " & Right(Space(13) & Format(Cantidad_Prf, "#,##0.00"), 13))
                    Else

                        If CDbl(DataTp.Item(0, Printer_proccessing).Value) = 1 Then
                            ' For quantity 1 the amount shown is column 4 of the grid, not the
                            ' computed price × quantity. For other quantities the unit price from
                            ' column 3 is shown, and no line total is printed.
                            Retorno = VmaxHere.TextoNoFiscal(Left(CodeX & Space(isizes), isizes - 22) & " " & Descrig & " " & Right(Space(17) & Mone.ToString & Format(CDbl(DataTp.Item(4, Printer_proccessing).Value), "#,##0.00"), 17))
                        Else
                            Retorno = VmaxHere.TextoNoFiscal(My_Formati(CDbl(DataTp.Item(0, Printer_proccessing).Value), 3, 0) & " x " & Mone.ToString & Format(Precio_Bf, "#,##0.00"))
                            Retorno = VmaxHere.TextoNoFiscal(Left(CodeX, isizes - 4) & " " & Descrig)


                        End If

                    End If
                End If

            Next

            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Retorno = VmaxHere.TextoNoFiscal(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            If prdes > 0 Then
                Dim varR003 As String = Format(CDbl(prdes), "00.00")
                Retorno = VmaxHere.TextoNoFiscal(Left("DESCUENTO " & varR003 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim varR002 As String = Format(CDbl(prRec), "00.00")
                Retorno = VmaxHere.TextoNoFiscal(Left("SERVICIO " & varR002 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            ' The consumption-tax line appears only when MyCodeCountry is 170 and Tot_imp4 is
            ' positive.
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    Dim varR002 As String = Format(CDbl(TporOtrIva), "00.00")
                    Retorno = VmaxHere.TextoNoFiscal(Left(" IM NAC CONS " & varR002 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                End If
            End If
            If be > 0 Then
                Retorno = VmaxHere.TextoNoFiscal(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If
            'MONTOS PARCIALES
            If b1 > 0 Then

                Retorno = VmaxHere.TextoNoFiscal(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                Retorno = VmaxHere.TextoNoFiscal(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then

                Retorno = VmaxHere.TextoNoFiscal(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                Retorno = VmaxHere.TextoNoFiscal(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                Retorno = VmaxHere.TextoNoFiscal(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                Retorno = VmaxHere.TextoNoFiscal(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Retorno = VmaxHere.TextoNoFiscal(Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(MontoTotalPropio, "#,##0.00"), 17))
            Retorno = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' Credit sales print a fixed label; otherwise the payment description det_Pago is
            ' printed uppercased.
            If Cond_pago Then
                Retorno = VmaxHere.TextoNoFiscal("VENTA CREDITO")
            Else  'CONTADO SIMULTANEO CON TARJETA

                Retorno = VmaxHere.TextoNoFiscal(det_Pago.ToUpper)

            End If

            Retorno = VmaxHere.TextoNoFiscal(mensajeNuevo)


            Rtn = VmaxHere.CerrarDNF
            Vx_Closeport()
            If Rtn > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", vbCritical + vbOKOnly, "Error al imprimir")

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a raffle coupon from the pipe-separated Detmon, whose fields are 0 invoice number, 1
    ''' amount, 2 client, 3 ID, 4 address, 5 phone, 6 date and 7 printer serial (an optional line).
    ''' At least eight fields are needed. An empty Detmon returns False before the port is opened.
    ''' </summary>
    Friend Function VX_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean

        If Detmon = Nothing Then Exit Function
        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        If Rtn > 0 Then Return False
        Try
            Dim tparam() As String = Split(Detmon, "|")
            Dim Retorno As UInteger = VmaxHere.TextoNoFiscal("CUPON DE SORTEO")
            Retorno = VmaxHere.TextoNoFiscal(Left("CLIENTE: " & tparam(2), isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left(IDpais.ToString & ": " & tparam(3), isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left("Dirección: " & tparam(4), isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left("Teléfono: " & tparam(5), isizes))
            Retorno = VmaxHere.TextoNoFiscal(Left("FACTURA: " & tparam(0) & " de Fecha: " & tparam(6), isizes))
            If Not tparam(7) = "" Then Retorno = VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA FISCAL: " & tparam(7), isizes))
            ' The amount in field 1 must parse with CDbl. It is reformatted through My_Formati
            ' with decTot decimals.
            Retorno = VmaxHere.TextoNoFiscal(Left("Monto de la Compra: " & Mone.ToString & " " & My_Formati(CDbl(tparam(1)), decTot, 1), isizes))

            Rtn = VmaxHere.CerrarDNF
            '--------------
            Vx_Closeport()
            If Rtn > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a preliminary non-fiscal slip: a budget with amounts when PCS is False, or an account
    ''' detail without amounts when PCS is True. Grid columns 0 quantity, 2 description and 4 line
    ''' amount are read. The amounts block and its totals are printed only for budgets.
    ''' </summary>
    Friend Function Vx_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean
        Dim DataTp As DataGridView = DirectCast(Obji, DataGridView)
        Dim Precio_Btem, Morecio_Btem As Double
        Dim sbcash As New System.Text.StringBuilder

        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        If Rtn > 0 Then Return False
        Try
            If PCS = False Then
                Rtn = VmaxHere.TextoNoFiscal(Left("P R E S U P U E S T O", isizes))
            Else
                Rtn = VmaxHere.TextoNoFiscal(Left("DETALLE DE CUENTA ", isizes))
            End If
            ' If the title line is rejected, the call returns False at once.
            If Rtn > 0 Then Return False : Exit Try

            Rtn = VmaxHere.TextoNoFiscal(Left(MesOx, isizes))

            Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            For Printer_proccessing As Integer = 0 To DataTp.Rows.Count - 1

                If CDbl(DataTp.Item(0, Printer_proccessing).Value) <= 0 Then
                    Rtn = VmaxHere.TextoNoFiscal(Left(DataTp.Item(2, Printer_proccessing).Value, isizes))
                Else
                    If PCS = False Then
                        Rtn = VmaxHere.TextoNoFiscal(Left(DataTp.Item(0, Printer_proccessing).Value & " " & DataTp.Item(2, Printer_proccessing).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(DataTp.Item(4, Printer_proccessing).Value), "#,##0.00"), 17))
                    Else
                        Rtn = VmaxHere.TextoNoFiscal(Left(DataTp.Item(0, Printer_proccessing).Value & " " & DataTp.Item(2, Printer_proccessing).Value, isizes))
                    End If
                End If
            Next

            Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If PCS = False Then
                ' The subtotal shown adds the tax amount i1a to SubTotal.
                Rtn = VmaxHere.TextoNoFiscal(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal + i1a, "#,##0.00"), 17))


                If prRec > 0 Then
                    Dim varR002 As String = Format(CDbl(prRec), "00.00")
                    Rtn = VmaxHere.TextoNoFiscal(Left("SERVICIO " & varR002 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
                End If
                If MyCodeCountry = 170 Then
                    If Tot_imp4 > 0 Then
                        Dim varR002 As String = Format(CDbl(TporOtrIva), "00.00")
                        Rtn = VmaxHere.TextoNoFiscal(Left(" IM NAC CONS " & varR002 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                    End If
                End If

                ' The base and tax lines depend on SubTotal being positive, not on b1.
                If SubTotal > 0 Then
                    Rtn = VmaxHere.TextoNoFiscal(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                    Rtn = VmaxHere.TextoNoFiscal(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1a, "#,##0.00"), 17))
                End If


                If SubEx > 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubEx, "#,##0.00"), 17))


                Rtn = VmaxHere.TextoNoFiscal(Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(TTotal, "#,##0.00"), 17))

                Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            End If
            ' mensajePre is printed when it has more than one character.
            If mensajePre.Length > 1 Then Rtn = VmaxHere.TextoNoFiscal(Left(mensajePre.ToString, isizes))
            If PCS Then
                Dim textLegalPCS As String = "En cumplimiento Art. 49 de la Providencia SENIAT 0071, publicada en G.O. 39795 de fecha 08/11/2011, está prohibido detallar los montos de consumo de cuenta en cualquier documento distinto a la Factura fiscal."
                ' The legal notice is wrapped into isizes-wide slices. With isizes 40 the slices
                ' start at characters 1, 41, 81 and so on until the text ends.
                Dim breaklineTextsplit As String = Mid(textLegalPCS, 1, isizes)
                Rtn = VmaxHere.TextoNoFiscal(breaklineTextsplit)
                For xcv As Short = isizes + 1 To textLegalPCS.Length Step isizes
                    breaklineTextsplit = Mid(textLegalPCS, xcv, isizes)
                    Rtn = VmaxHere.TextoNoFiscal(breaklineTextsplit)

                Next
            End If

            Rtn = VmaxHere.TextoNoFiscal(" No valido como factura ")

            ' Prints the signature lines: "Cliente " plus isizes - 9 underscores, then a line of
            ' isizes - 13 underscores.
            Rtn = VmaxHere.TextoNoFiscal("Cliente " & StrDup((isizes - 9), "_"))
            Rtn = VmaxHere.TextoNoFiscal(StrDup((isizes - ("Monto Cuenta ").Length), "_"))

            Rtn = VmaxHere.CerrarDNF
            Vx_Closeport()
            If Rtn > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a delivery slip from the pipe-separated detalles, whose fields are 0 receiver, 2
    ''' destination and 3 dispatcher. Each text command runs only while Rtn is 0, so the first
    ''' rejected line stops the remaining ones. Rtn is then overwritten by CerrarDNF, which alone
    ''' decides the result.
    ''' </summary>
    Friend Function Vx_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
        Dim objData As DataGridView = DirectCast(Obji, DataGridView)

        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        If Rtn > 0 Then Return False
        Try
            Dim Ctotal As Integer
            Dim ntrf() As String = Split(detalles, "|")

            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left(" Fecha: " & fechaemite, isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Recibe: " & ntrf(0), isizes))
            ' "Recibe: " takes 8 characters, leaving isizes - 8 for the name; a longer name
            ' continues at character isizes - 7.
            If ntrf(0).Length > isizes - 8 Then
                If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Mid(ntrf(0), isizes - 7, isizes))
            End If

            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Despachar en: " & ntrf(2), isizes))
            ' The destination can span three lines. With isizes 40 and 70 characters, the first
            ' line holds 26, the second characters 27 to 66 and the third characters 67 to 70.
            If ntrf(2).Length > isizes - 14 Then
                If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Mid(ntrf(2), isizes - 13, isizes))
            End If
            If ntrf(2).Length > (isizes - 14) + isizes Then
                If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Mid(ntrf(2), (isizes - 14) + isizes + 1, isizes))
            End If
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("[- Productos Despachados en Pedido -]", isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))



            For c As Integer = 0 To objData.Rows.Count - 1
                ' Each product line is the quantity, "-" and the description, cut to isizes.
                If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left(objData.Item(0, c).Value & "-" & objData.Item(2, c).Value & Space(isizes - 14), isizes))
                'parser de cromantismo
                If Not objData.Item(12, c).Value = "" Then
                    ' Columns 12, 13 and 14 hold pipe-separated values, and the second field is
                    ' printed after "*** ", cut to 40. Appending "|" guarantees a second element,
                    ' so "A" becomes "A|" and prints "*** " with nothing after it.
                    Dim tdatq() As String = Split(objData.Item(12, c).Value & "|", "|")
                    If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal("*** " & Left(tdatq(1), 40))
                End If

                'parser de grupo nota rapida

                If Not objData.Item(13, c).Value = "" Then
                    Dim tdatq() As String = Split(objData.Item(13, c).Value & "|", "|")
                    If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal("*** " & Left(tdatq(1), 40))
                End If
                If Not objData.Item(14, c).Value = "" Then
                    Dim tdatq() As String = Split(objData.Item(14, c).Value & "|", "|")
                    If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal("*** " & Left(tdatq(1), 40))
                End If
            Next

            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
            ' The delivery cost is printed as a blank of isizes - 24 underscores after the
            ' currency symbol.
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Despachado por: " & ntrf(3).ToUpper, isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal("  ")
            ' This last blank line is sent even after an earlier failure, and Ctotal counts it
            ' when the printer accepts it.
            If VmaxHere.TextoNoFiscal("  ") = 0 Then Ctotal += 1


            Rtn = VmaxHere.CerrarDNF
            Vx_Closeport()
            If Rtn > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a tip receipt with the same chained Rtn pattern as Vx_Delivery: date, time, receiver
    ''' nmeson, the total tip with the currency symbol and the source document number.
    ''' </summary>
    Friend Function Vx_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean

        Vx_Inicia()
        Dim Rtn As Integer = VmaxHere.AbrirDNF
        If Rtn > 0 Then Return False
        Try

            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left(":: RECIBI PROPINA ::", isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left(" Fecha: " & fechaemite, isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Recibe: " & nmeson, isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            ' Totalpropina is converted by implicit string concatenation, so it appears without
            ' fixed decimals: 15.5 prints as "15.5" under a dot-decimal culture.
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))

            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal(Left("Por documento # " & ndoc, isizes))
            If Rtn = 0 Then Rtn = VmaxHere.TextoNoFiscal("  ")


            Rtn = VmaxHere.CerrarDNF
            Vx_Closeport()
            If Rtn > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception

            Return False
        End Try
    End Function


End Class
