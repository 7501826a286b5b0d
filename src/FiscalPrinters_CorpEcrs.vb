' Runs a fiscal printer through Dfiscal: port handling, status and counter reads, the ReporteZ,
' ReporteX and ReporteMF reports, configuration, fiscal invoices and credit notes, and many
' non-fiscal documents. Most methods follow one order. QUO_Iniciopts opens the port,
' QUO_GetReadStatus may trigger QUO_CancelTR, the document is opened, filled line by line and
' closed, and QUO_CerrarPuerto releases the port. The shared KeepPortFPOpen flag makes both port
' helpers do nothing, and PFNerror carries a printer error between calls so fiscal documents are
' refused while it is set. A library status above zero means failure almost everywhere, and
' QUO_func must run before QUO_fechaPrinter, which reads the date it stores.
Imports System.Text
Imports System.Threading
Public Class FiscalPrinters_CorpEcrs
    ''' <summary>
    ''' Opens the port named by PFpuerto only when Dfiscal reports it closed, so repeated calls do
    ''' not reopen it. PFNerror is reset and then raised only when AbrirPuerto returns above zero,
    ''' which means a port that is already open leaves PFNerror exactly as it was.
    ''' </summary>
    Private Sub QUO_OpenPort()
        Dim RetPuert As Integer
        If Not (Dfiscal.isPuertoSerialAbierto) Then
            ' AbrirPuerto receives the port value as text, and a return greater than zero is the
            ' failure signal.
            RetPuert = Dfiscal.AbrirPuerto(PFpuerto.ToString)
            PFNerror = False
            If (RetPuert > 0) Then PFNerror = True
        End If
    End Sub
    ''' <summary>
    ''' Closes the port unless KeepPortFPOpen is set. Almost every operation ends with this call, so
    ''' with the flag on the port simply stays open for the next operation.
    ''' </summary>
    Friend Sub QUO_CerrarPuerto()
        If Not (KeepPortFPOpen) Then Dfiscal.CerrarPuerto()
    End Sub
    ''' <summary>
    ''' Forces a close and reopen even when KeepPortFPOpen is on. The flag is saved in BanJo and
    ''' cleared so both helpers act, then restored, which leaves the caller's keep-open setting
    ''' unchanged.
    ''' </summary>
    Friend Sub QUO_IniciarPuertosInForze()
        Dim BanJo As Boolean = KeepPortFPOpen
        KeepPortFPOpen = False
        QUO_CerrarPuerto()
        QUO_OpenPort()
        KeepPortFPOpen = BanJo
    End Sub
    ''' <summary>
    ''' Called at the start of most operations. When KeepPortFPOpen is True it assumes the port is
    ''' already open and skips QUO_OpenPort entirely.
    ''' </summary>
    Friend Sub QUO_Iniciopts()
        If KeepPortFPOpen = False Then QUO_OpenPort()
    End Sub
    ''' <summary>
    ''' Returns True when the status record holds iEstado = 0 after ObtenerEstado. The answer is
    ''' read from RetornoObtenerEstado, not from the integer the call returns.
    ''' </summary>
    Friend Function QUO_CheckPrinter() As Boolean

        Dim nerror As Boolean = False
        Dim reint1 As Integer
        ' Opens the port itself, so this check can be called on its own before any other
        ' operation.
        QUO_Iniciopts()
        reint1 = Dfiscal.ObtenerEstado()
        If Dfiscal.RetornoObtenerEstado.iEstado = 0 Then nerror = True
        ' The port is closed (subject to KeepPortFPOpen) before the result is handed back.
        QUO_CerrarPuerto()
        Return nerror
    End Function
    ''' <summary>
    ''' Does not open the port, so callers invoke it after QUO_Iniciopts. Only when ObtenerEstado
    ''' returns above zero is iEstado turned into text and passed to QUO_StatusErroR; a return of
    ''' zero or less gives False with no message. Example: iEstado 7 becomes "7", the command-error
    ''' box is shown and True is returned, which the printing methods use as the cue to call
    ''' QUO_CancelTR.
    ''' </summary>
    Friend Function QUO_GetReadStatus() As Boolean
        Dim reint1 As Integer
        reint1 = Dfiscal.ObtenerEstado()
        If reint1 > 0 Then
            Dim nError As String = Dfiscal.RetornoObtenerEstado.iEstado
            Return QUO_StatusErroR(nError)
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Refreshes the printer values kept in shared variables: date, time, fiscal serial, taxpayer
    ''' RIF, the next document number of the kind chosen by hp22, and the next Z number. hp22 = 0
    ''' selects invoices, 1 credit notes, and any other value sets the debit-note number to "0";
    ''' NControlft receives whichever was chosen. Each value is read from the matching Retorno
    ''' record right after its call.
    ''' </summary>
    Friend Sub QUO_func(ByVal hp22 As Int16)
        Try
            QUO_Iniciopts()
            Dim respustaex As Integer
            respustaex = Dfiscal.ObtenerFechaHora()
            ' Date and time are taken as text from RetornoObtenerFechaHora and are not validated.
            Dim lfecha As String = Dfiscal.RetornoObtenerFechaHora.sFecha
            Dim lahora As String = Dfiscal.RetornoObtenerFechaHora.shora

            ' Each shared StringBuilder is emptied by setting Length to 0 before appending, so it
            ' holds only the latest reading. The first ten characters of the printer date lose
            ' their slashes, turning dd/mm/yyyy into ddmmyyyy, the form QUO_fechaPrinter compares
            ' against.
            Pfdate.Length = 0
            Pfdate.Append(Replace(Left(lfecha, 10), "/", ""))
            pftime.Length = 0
            pftime.Append(lahora)
            ' The fiscal serial is stored as received, while the RIF below is trimmed of
            ' surrounding spaces.
            respustaex = Dfiscal.ObtenerDatosSerializacion()
            Dim LSerialMAc As String = Dfiscal.RetornoObtenerDatosSerializacion.sSerialFiscal
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(LSerialMAc)
            'lee los datos de fiscalizacion
            respustaex = Dfiscal.ObtenerDatosFiscalizacion()
            Dim Losrifs As String = Dfiscal.RetornoObtenerDatosFiscalizacion.sRifContribuyente.Trim
            FraudeRif.Length = 0
            FraudeRif.Append(Losrifs)


            ' le pide los contadores
            respustaex = Dfiscal.ObtenerContadores()
            If hp22 = 0 Then
                ' Val yields 0 for empty or non-numeric text, so a last invoice of 125 gives "126"
                ' and an unreadable counter gives "1". The credit-note branch works the same way
                ' on uiUltimaNotaCredito.
                NFacturaGeneral = CStr(Val(Dfiscal.RetornoObtenerContadores.uiUltimaFactura) + 1)
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = CStr(Val(Dfiscal.RetornoObtenerContadores.uiUltimaNotaCredito) + 1)
                NControlft = NCreditoGeneral
            Else
                ' Debit notes take no counter from the printer here; their number is fixed at "0".
                NDebitogeneral = CStr(0)
                NControlft = NDebitogeneral
            End If
            'Trae numero
            respustaex = Dfiscal.ObtenerReporteZElectronico(0)
            ' The Z number comes from RetornoDatosJornada after ObtenerReporteZElectronico(0) and
            ' is incremented the same way, so usNumeroZ 40 stores "41" in lAZz.
            lAZz = CStr(Val(Dfiscal.RetornoDatosJornada.usNumeroZ) + 1)

            QUO_CerrarPuerto()
        Catch err As Exception
            QUO_CerrarPuerto()
            MsgBox("No hay comunicación con la impresora Fiscal", 16, "Error de comunicación")
            PFNerror = True
        End Try
    End Sub
    ''' <summary>
    ''' Compares the printer date that QUO_func left in Pfdate with the date shown in
    ''' Main.lblfecaja, both reduced to digits. It also stores those date digits in Hoyes and the
    ''' current time in AhoraEs. Returns True only on an exact text match; otherwise it shows one of
    ''' two messages and returns False.
    ''' </summary>
    Friend Function QUO_fechaPrinter() As Boolean
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(Main.lblfecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' Rebuilds dd/mm/yyyy from the stored ddmmyyyy for display. When Pfdate is empty, every
        ' Left and Mid yields an empty string, so fechadee is just "//", which the check below
        ' uses to recognise that no date was ever read.
        Dim fechadee As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)
        ' The comparison is purely textual, so the label must give the same digit order and width
        ' as the printer; a missing leading zero also counts as a mismatch.
        If Pfdate.ToString <> Hoyes.ToString Then
            If Left(fechadee, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación " & Pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & "Impresora fiscal: " & fechadee & vbCrLf & "Fecha de Programa: " & Main.lblfecaja.Text & vbCrLf & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha " & Pfdate.ToString)
            End If
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Requests ReporteMF between two Z numbers. Val reads the texts, CInt rounds them and CUInt
    ''' throws OverflowException on negatives; the exception goes to the catch, which returns False.
    ''' Success is reported only when ReporteMF returns exactly 0. The port is closed before the
    ''' result is checked.
    ''' </summary>
    Public Function QUO_Report_NuZetaMF(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        Dim Nzeta As Int32
        QUO_Iniciopts()
        Try
            Nzeta = Dfiscal.ReporteMF(CUInt(CInt(Val(zeta1))), CUInt(CInt(Val(zeta2))))
            QUO_CerrarPuerto()
            If Nzeta = 0 Then
                Return True
            Else
                Return False
            End If
        Catch err As Exception
            ' On an exception the status is read, which may show a message, and the port is closed
            ' before False is returned.
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same report by date range, using the ReporteMF overload whose first argument is cmdoRDEN
    ''' read through Val. Both dates lose slashes, dashes and surrounding spaces, so dd/mm/yyyy and
    ''' dd-mm-yyyy both reach the printer as ddmmyyyy. The digits themselves are not validated.
    ''' </summary>
    Friend Function QUO_Report_FechasMF(lFEcHA1 As String, lFEcHA2 As String, cmdoRDEN As String) As Boolean
        Dim Nzeta As Int32
        QUO_Iniciopts()
        Try
            lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
            lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
            lFEcHA1 = Trim(Replace(lFEcHA1, "-", ""))
            lFEcHA2 = Trim(Replace(lFEcHA2, "-", ""))
            Nzeta = Dfiscal.ReporteMF(CUInt(Val(cmdoRDEN)), lFEcHA1, lFEcHA2)
            QUO_CerrarPuerto()
            If Nzeta = 0 Then
                Return True
            Else
                Return False
            End If
        Catch err As Exception
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Runs ReporteZ and reports success when the call returns 0 or less, a looser test than the
    ''' ReporteMF methods, which need exactly 0. On an exception it shows a message and reads the
    ''' status, then ends without a Return statement, so Visual Basic yields the Boolean default
    ''' False.
    ''' </summary>
    Friend Function QUO_CierreZ() As Boolean
        Try
            QUO_Iniciopts()
            Dim respustaex As Integer
            respustaex = Dfiscal.ReporteZ()
            QUO_CerrarPuerto()
            Return respustaex <= 0
        Catch er As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", 16, "Impresora Fiscal")
            QUO_GetReadStatus()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as QUO_CierreZ but with ReporteX. An exception also ends in the Boolean default
    ''' False.
    ''' </summary>
    Friend Function QUO_CierreX() As Boolean
        Try
            QUO_Iniciopts()
            Dim respustaex As Integer
            respustaex = Dfiscal.ReporteX()
            QUO_CerrarPuerto()
            Return respustaex <= 0
        Catch er As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", 16, "Impresora Fiscal")
            QUO_GetReadStatus()
        End Try
    End Function
    ''' <summary>
    ''' Maps an error code, given as text, to a message box. Codes "6" to "16" each show their
    ''' message and return True. "0" and any code not listed fall out of the Select to the final
    ''' False with no message. Matching is on strings, so " 6" or "06" would not match.
    ''' </summary>
    Private Function QUO_StatusErroR(ByVal nError As String) As Boolean
        Select Case nError
            ' An empty Case: code 0 means no error and drops straight to the final Return False.
            Case "0"
            Case "6"
                MsgBox("Error 6 - Time Out en la comunicación de la Impresora", MsgBoxStyle.Exclamation, "Error de Comunicación")
                Return True
            Case "7"
                MsgBox("Error 7 - Error de Comando", MsgBoxStyle.Exclamation, "Error de Comandos")
                Return True
            Case "8"
                MsgBox("Error en la impresora, Corriga Falla para continuar", MsgBoxStyle.Exclamation, "Error no definido")
                Return True
            Case "9"
                MsgBox("Error 9 - Límite del buffer de envío de datos", MsgBoxStyle.Exclamation, "Error de Buffer")
                Return True
            Case "10"
                MsgBox("Error 10 - Formato del campo de entrada al buffer de comandos inválido", MsgBoxStyle.Exclamation, "Error de Buffer")
                Return True
            Case "11"
                MsgBox("Error 11 - Campo de respuesta solicitado inválido", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "12"
                MsgBox("Error 12 - Campo de respuesta inexistente", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "13"
                MsgBox("Error 13 - Tipo de campo de respuesta inválido", MsgBoxStyle.Exclamation, "Error de respuesta")
                Return True
            Case "14"
                MsgBox("Error 14 - Parámetro pasado por función inválido", MsgBoxStyle.Exclamation, "Error de envio")
                Return True
            Case "15"
                MsgBox("Error 15 - Error interno de la Librería", MsgBoxStyle.Exclamation, "Error Interno del DLL")
                Return True
            Case "16"
                MsgBox("Error 16 - Error de recepción de Nak", MsgBoxStyle.Exclamation, "Error de recepción")
                Return True
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Opens the cash drawer only when elcmd is non-zero; the default 0 returns False without
    ''' touching the port. The drawer call always passes 0, and True is returned when
    ''' AbrirCajonDinero gives a non-zero value, the reverse of the other methods here, which treat
    ''' 0 as success.
    ''' </summary>
    Public Function QUO_GavetaOpenIt(Optional ByVal elcmd As Single = 0) As Boolean
        Dim cmd1 As String, StatusRes As Int32
        If elcmd = 0 Then Return False
        cmd1 = 0
        QUO_Iniciopts()
        StatusRes = Dfiscal.AbrirCajonDinero(0)
        QUO_CerrarPuerto()
        Return StatusRes <> 0
    End Function
    ''' <summary>
    ''' Calls CancelarCF without opening or closing the port, so it relies on the caller's open
    ''' port. PFNerror is cleared only when the call returns -1; any other result leaves it
    ''' unchanged, so a pending error still blocks the next fiscal document.
    ''' </summary>
    Friend Sub QUO_CancelTR()
        Dim reint As Integer
        reint = Dfiscal.CancelarCF()
        If reint = -1 Then
            PFNerror = False
        End If
    End Sub
    ''' <summary>
    ''' Common failure exit for non-fiscal documents. It closes the open DNF, releases the port and
    ''' returns False, so callers can write Return QUO_AbortarDNF() in a single line.
    ''' </summary>
    Private Function QUO_AbortarDNF() As Boolean
        Dfiscal.CerrarDNF()
        QUO_CerrarPuerto()
        Return False
    End Function
    ''' <summary>
    ''' Reprints audit-memory documents by number. desde must be numeric or False is returned at
    ''' once. tipa 2 and 5 are refused and 4 is sent as 2; any other value goes through Val, so "3"
    ''' sends 3 and non-numeric text sends 0. The result of BusquedaReimpresionMa is not inspected:
    ''' True is returned whenever no exception occurs.
    ''' </summary>
    Friend Function QUO_RepMemAuditoriaNro(desde As String, hasta As String, tipa As String) As Boolean
        If Not IsNumeric(desde) Then Return False
        Dim NroF As Integer = 0
        If Val(tipa) = 2 Then
            Return False
        ElseIf Val(tipa) = 4 Then
            NroF = 2
        ElseIf Val(tipa) = 5 Then
            Return False
        Else
            NroF = Val(tipa)
        End If
        'Operacion
        QUO_Iniciopts()
        ' If the status read reports an error, the pending document is cancelled before the
        ' reprint request is sent.
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            Dim respustaex As Integer
            respustaex = Dfiscal.BusquedaReimpresionMa(0, NroF, desde)
            QUO_CerrarPuerto()
            Return True
        Catch er As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", 16, "Impresora Fiscal")
            QUO_GetReadStatus()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns False for every input without contacting the printer.
    ''' </summary>
    Friend Function QUO_RepMemAuditoriaFecha(lfecha1 As String, lfecha2 As String, tipa As String) As Boolean
        Return False
    End Function

#Region "Aun sin Probar"
    ''' <summary>
    ''' Prints a DataGridView as a column report inside a non-fiscal document. MatricesDatos gives,
    ''' for each output column, the grid column to read, and MsizesDatos gives that column's width
    ''' as a percentage of the line width isizes; both are walked together. Dblinea must hold a
    ''' DataGridView, since it is assigned to one without a check.
    ''' </summary>
    Friend Function QUO_PrintCosas(isizes As Short, HeadersSTR As String, TituloSTR As String, _
           ByVal MatricesDatos() As Int32, ByVal MsizesDatos() As Int32, ByVal Dblinea As Object) As Boolean

        Dim StatusRes As Int32
        Dim DbT1 As DataGridView = Dblinea
        Dim j, jus, Jus2, jCol As Integer

        ' Operacion
        QUO_Iniciopts()
        Try
            ' abrir documento no fiscal
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento
            ' Company header first, then the title and each non-empty piece of HeadersSTR split on
            ' "|", all cut to isizes characters.
            HeaderDocsPrint(isizes)
            Dim titulinSTR() As String   ' Cabecera de documento No fiscal
            titulinSTR = Split(HeadersSTR, "|")
            'Imprime titulo del reporte
            Dfiscal.LineaDNF(Left(TituloSTR, isizes))
            For j = 0 To UBound(titulinSTR)
                If titulinSTR(j) <> "" Then Dfiscal.LineaDNF(Left(titulinSTR(j), isizes))
            Next
            Dim strFormat, strline As String
            Dim arrCampos() As String
            Dim resulcol As Boolean
            Dim isizesCampo As Integer

            ' Jus2 bounds both arrays, so MsizesDatos needs at least as many entries as
            ' MatricesDatos or the IndexOutOfRangeException ends in the catch.
            Jus2 = UBound(MatricesDatos)
            ReDim arrCampos(0 To Jus2)

            ' One printed line per grid row; each cell comes from DbT1.Item(grid column, row).
            For jus = 0 To DbT1.Rows.Count() - 1
                strFormat = ""     ' para los campos formateados - 

                For jCol = 0 To Jus2
                    Dim DtpF As Integer = MsizesDatos(jCol)
                    isizesCampo = MatricesDatos(jCol)
                    ' A zero width is raised to 1 percent before scaling.
                    If DtpF = 0 Then DtpF = 1
                    Dim factorFormat As Double = isizes / 100 ' para ajustar los tamaños de acuerdo a la columnas definidas
                    ' Characters = percentage × isizes / 100, turned into an Integer with Visual
                    ' Basic's round-half-to-even rule. With isizes 42, 50% gives 21.0 → 21, 25%
                    ' gives 10.5 → 10, and 1% gives 0.42 → 0, an empty cell.
                    Dim Ihg As Integer = DtpF * factorFormat  ' y que medie 80 caracteres segun definicion  
                    Dim resulcolb As Boolean
                    resulcolb = True
                    ' Numbers are right-aligned by padding on the left and keeping the rightmost
                    ' Ihg characters; other values are left-aligned by padding on the right and
                    ' keeping the leftmost. Wider values are cut: a number keeps its last digits,
                    ' text its first characters.
                    If IsNumeric(DbT1.Item(isizesCampo, jus).Value) Then
                        arrCampos(jCol) = Right(Space(Ihg) & DbT1.Item(isizesCampo, jus).Value, Ihg)
                    Else
                        arrCampos(jCol) = Left(DbT1.Item(isizesCampo, jus).Value & Space(Ihg), Ihg)
                    End If
                    ' Each cell is followed by one space, so a row is the sum of the widths plus
                    ' one per column and can exceed isizes when the percentages add up to 100.
                    strFormat = strFormat & arrCampos(jCol) & Space(1)
                Next
                Dfiscal.LineaDNF(strFormat)

            Next
            Dfiscal.LineaDNF("   ")
            StatusRes = Dfiscal.CerrarDNF()
            Dim respuestaOpera As Boolean = False
            ' Only the CerrarDNF status decides the result. A status above zero reads the printer
            ' status (and may show its message) and gives False.
            If StatusRes > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If
            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch er As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try

    End Function
#End Region
    ''' <summary>
    ''' Prints an operator cash report from parametros, a "|"-separated string with fixed positions:
    ''' 1 operator, 2 start, 3 end, 4–6 opening float, 7–9 cash balance, 13–15 income, 16–18
    ''' outflows, 19–34 reconciliation by payment type, 36, 10 and 11 reconciliation totals, and 12
    ''' the grand total. Each group of three covers Mone, Monex1 and Monex2. At least 37 pieces are
    ''' needed, and every position tested with CDbl must parse in the current culture, or the catch
    ''' cancels and returns False.
    ''' </summary>
    Friend Function QUO_Operador(isizes As Short, parametros As String) As Boolean
        Dim StatusRes As Int32
        ' Operacion
        QUO_Iniciopts()
        Try
            ' abrir documento no fiscal
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento
            HeaderDocsPrint(isizes)
            Dim mipart() As String = Split(parametros, "|")
            ' The title uses the rich-text line call with only its first flag set. A status above
            ' zero abandons the document through QUO_AbortarDNF.
            StatusRes = Dfiscal.LineaDNF_TextoEnriquecido(Left("INFORME OPERADOR " & mipart(1), isizes), True, False, False, False, False, False, 0, 0, 0, False)
            If StatusRes > 0 Then
                Return QUO_AbortarDNF()
            End If
            Dfiscal.LineaDNF("Fecha de Reporte: " & Main.lblfecaja.Text)
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dfiscal.LineaDNF("Operador: " & mipart(1))
            Dfiscal.LineaDNF("Inicio: " & mipart(2))
            Dfiscal.LineaDNF("Cierre: " & mipart(3))
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' Amount lines share one layout: the label is padded and cut to isizes − 18, then a
            ' space, then the value right-aligned in 17 columns. With isizes 42 that is 24 + 1 +
            ' 17 = 42 columns, and a value longer than 16 characters keeps only its last 17
            ' characters, counting the leading space.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Then
                Dfiscal.LineaDNF(Left(("TASA DE CAMBIO " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString), decTot, 1), 17))
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                Dfiscal.LineaDNF(Left(("TASA DE CAMBIO " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString), decTot, 1), 17))
            End If
            ' The separator after the rate lines appears only if at least one rate was printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString) > 0 Then
                Dfiscal.LineaDNF(StrDup(isizes, "-"))
            End If
            ' Optional and foreign-currency amounts print only when positive, so zero or negative
            ' entries drop out of the report. The base-currency income and outflow totals and the
            ' final totals are printed unconditionally.
            If CDbl(mipart(4)) > 0 Then
                Dfiscal.LineaDNF(Left(("Fondo de Caja en " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(4), 17))
            End If
            If CDbl(mipart(5)) > 0 Then
                Dfiscal.LineaDNF(Left(("Fondo de Caja en " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(5), 17))
            End If
            If CDbl(mipart(6)) > 0 Then
                Dfiscal.LineaDNF(Left(("Fondo de Caja en " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(6), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If CDbl(mipart(7)) > 0 Then
                Dfiscal.LineaDNF(Left(("Saldo Efectivo en " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(7), 17))
            End If
            If CDbl(mipart(8)) > 0 Then
                Dfiscal.LineaDNF(Left(("Saldo Efectivo en " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(8), 17))
            End If
            If CDbl(mipart(9)) > 0 Then
                Dfiscal.LineaDNF(Left(("Saldo Efectivo en " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(9), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dfiscal.LineaDNF("- TOTAL DE TRANSACIONES -")
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' The base-currency income is printed even when zero, and its text is used as given,
            ' without CDbl.
            Dfiscal.LineaDNF(Left(("Total Ingresos " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(13), 17))
            If CDbl(mipart(14)) > 0 Then
                Dfiscal.LineaDNF(Left(("Total Ingresos " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(14), 17))
            End If
            If CDbl(mipart(15)) > 0 Then
                Dfiscal.LineaDNF(Left(("Total Ingresos " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(15), 17))
            End If
            Dfiscal.LineaDNF(Left(("Total Salidas " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(16), 17))
            If CDbl(mipart(17)) > 0 Then
                Dfiscal.LineaDNF(Left(("Total Salidas " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(17), 17))
            End If
            If CDbl(mipart(18)) > 0 Then
                Dfiscal.LineaDNF(Left(("Total Salidas " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(18), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dfiscal.LineaDNF("- CUADRE DE CAJA -")
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If CDbl(mipart(19)) > 0 Then
                Dfiscal.LineaDNF(Left(("Efectivo " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(19), 17))
            End If
            If CDbl(mipart(20)) > 0 Then
                Dfiscal.LineaDNF(Left(("Efectivo " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(20), 17))
            End If
            If CDbl(mipart(21)) > 0 Then
                Dfiscal.LineaDNF(Left(("Efectivo " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(21), 17))
            End If
            If CDbl(mipart(22)) > 0 Then
                Dfiscal.LineaDNF(Left(("Tarjetas Débito " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(22), 17))
            End If
            If CDbl(mipart(23)) > 0 Then
                Dfiscal.LineaDNF(Left(("Tarjetas Débito " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(23), 17))
            End If
            If CDbl(mipart(24)) > 0 Then
                Dfiscal.LineaDNF(Left(("Tarjetas Débito " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(24), 17))
            End If
            If CDbl(mipart(25)) > 0 Then
                Dfiscal.LineaDNF(Left(("Tarjetas Crédito " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(25), 17))
            End If
            If CDbl(mipart(26)) > 0 Then
                Dfiscal.LineaDNF(Left(("Tarjetas Crédito " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(26), 17))
            End If
            If CDbl(mipart(27)) > 0 Then
                Dfiscal.LineaDNF(Left(("Tarjetas Crédito " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(27), 17))
            End If
            If CDbl(mipart(28)) > 0 Then
                Dfiscal.LineaDNF(Left(("Transferencias " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(28), 17))
            End If
            If CDbl(mipart(29)) > 0 Then
                Dfiscal.LineaDNF(Left(("Transferencias " & Monex1.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(29), 17))
            End If
            If CDbl(mipart(30)) > 0 Then
                Dfiscal.LineaDNF(Left(("Transferencias " & Monex2.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(30), 17))
            End If
            If CDbl(mipart(31)) > 0 Then
                Dfiscal.LineaDNF(Left(("Por Cobrar" & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(31), 17))
            End If
            If CDbl(mipart(32)) > 0 Then
                Dfiscal.LineaDNF(Left(("Notas de Crédito " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(32), 17))
            End If
            If CDbl(mipart(33)) > 0 Then
                Dfiscal.LineaDNF(Left(("Cheques " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(33), 17))
            End If
            If CDbl(mipart(34)) > 0 Then
                Dfiscal.LineaDNF(Left(("Retenciones " & Mone.ToString) & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(34), 17))
            End If
            Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' mipart(36) is the base-currency reconciliation total, mipart(10) and mipart(11) are
            ' the two foreign ones, and mipart(12) is the all-in figure. Only 36 and 12 are always
            ' printed.
            Dfiscal.LineaDNF(Left("Total cuadre " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(36), 17))
            If CDbl(mipart(10)) > 0 Then
                Dfiscal.LineaDNF(Left("Total cuadre " & Monex1.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(10), 17))
            End If
            If CDbl(mipart(11)) > 0 Then
                Dfiscal.LineaDNF(Left("Total cuadre " & Monex2.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(11), 17))
            End If
            Dfiscal.LineaDNF(Left("Totalizado todo en " & Mone.ToString & Space(isizes), isizes - 18) & " " & Right(Space(17) & " " & mipart(12), 17))

            ' As in the other non-fiscal prints, a CerrarDNF status above zero reads the status
            ' and returns False.
            StatusRes = Dfiscal.CerrarDNF()

            Dim respuestaOpera As Boolean = False
            If StatusRes > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If
            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch er As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints the lines of a text file named by detmon as a non-fiscal document. A Nothing path
    ''' takes the empty branch, and the function ends without a Return, giving False. A path that
    ''' does not exist also returns False before anything is printed.
    ''' </summary>
    Friend Function QUO_ReciboPOS(detmon As String, isizes As Short) As Boolean
        Dim StatusRes As Int32
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        ' In Visual Basic an empty string compares equal to Nothing here, so "" takes this empty
        ' branch too.
        If detmon = Nothing Then
        Else

            Try
                Dim jk, conerror As Integer
                'verifica que el archivo exista
                Dim PathTestSTR As String = detmon
                If My.Computer.FileSystem.FileExists(PathTestSTR) = False Then
                    Return False
                End If
                Dim Dc64 As New StringBuilder
                Dc64.Length = 0
                Try
                    ' The file is read through the classic file number 1, and each line is
                    ' appended with a trailing "|". The Finally block closes that number even when
                    ' reading fails, and the empty Catch discards the error and keeps whatever was
                    ' read.
                    FileOpen(1, PathTestSTR, OpenMode.Input)
                    Dim indexito(0 To 6) As String
                    Dim linearchivo As String
                    Do Until EOF(1)
                        linearchivo = LineInput(1)
                        Dc64.Append(linearchivo & "|")
                    Loop
                    FileClose(1)
                Catch ex As Exception
                Finally
                    FileClose(1)
                End Try

                ' An empty or unreadable file leaves Dc64 empty, which compares equal to Nothing,
                ' so nothing is printed.
                If Dc64.ToString = Nothing Then
                    Return False
                End If
                ' One more "|" is added before splitting, so lines "A" and "B" give "A|B||" →
                ' {"A","B","",""}. The loop stops at UBound − 1 and prints A, B and one blank
                ' line.
                Dim datoFiscal() As String = Split(Dc64.ToString & "|", "|")

                Dim ikj As Int32 = Dfiscal.AbrirDNF() ' abre el documento 
                HeaderDocsPrint(isizes)
                ikj = Dfiscal.LineaDNF("   ")
                ' If the first blank line fails, the document and port are closed and False is
                ' returned.
                If ikj > 0 Then
                    Return QUO_AbortarDNF()
                End If
                ' Failing lines are counted in conerror, but the outcome depends only on the
                ' CerrarDNF status.
                For jk = 0 To UBound(datoFiscal) - 1
                    ikj = Dfiscal.LineaDNF(Left(datoFiscal(jk), isizes))
                    If ikj > 0 Then conerror += 1
                Next
                Dfiscal.LineaDNF("     ")
                ikj = Dfiscal.CerrarDNF()
                Dim respuestaOpera As Boolean = False
                If ikj > 0 Then
                    QUO_GetReadStatus()
                    respuestaOpera = False
                Else
                    respuestaOpera = True
                End If
                QUO_CerrarPuerto()
                Return respuestaOpera
            Catch err As Exception
                MsgBox("Ocurrió un Error en documento", 16, "Error al imprimir")
                QUO_CancelTR()
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Prints a payment receipt as a non-fiscal document. Each line joins a field of a new
    ''' ReciboDatos instance with the same field of alldata, which must be a ReciboDatosInlude.
    ''' Start date, debts, payments, total and the payment list appear only when the alldata value
    ''' is not empty. No centred header block is printed; the company name and RIF close the receipt
    ''' instead.
    ''' </summary>
    Friend Function QUO_ReciboPago(NroRecibo As Integer, alldata As Object, isizes As Short) As Boolean
        Dim StatusRes As Int32
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento 
            Dim ReciboData As New ReciboDatos
            Dim ReciboData2 As ReciboDatosInlude
            ReciboData2 = alldata
            'DATOS DE LA COMENCIA O PROVEEDOR
            Dfiscal.LineaDNF(Left(ReciboData.reciboNro & Format(Val(ModMain.NreciboX), "000000"), isizes))
            Dfiscal.LineaDNF(Left(ReciboData.nombre, isizes))
            Dfiscal.LineaDNF(Left(ReciboData2.nombre, isizes))
            Dfiscal.LineaDNF(Left(ReciboData.rifCedula & " " & ReciboData2.rifCedula, isizes))

            Dfiscal.LineaDNF(Left(ReciboData.concepto, isizes))
            Dfiscal.LineaDNF(Left(ReciboData2.concepto, isizes))
            Dfiscal.LineaDNF(Left(ReciboData.fechaEmite & " " & ReciboData2.fechaEmite, isizes))
            Dfiscal.LineaDNF(Left(ReciboData.horaEmite & " " & ReciboData2.horaEmite, isizes))
            Dfiscal.LineaDNF(Left(ReciboData.ambitoDocumento, isizes))
            Dfiscal.LineaDNF(Left(ReciboData2.ambitoDocumentos, isizes))
            Dfiscal.LineaDNF(Left(ReciboData.numeroDocumento, isizes))
            Dfiscal.LineaDNF(Left(ReciboData2.numeroDocumento, isizes))
            Dfiscal.LineaDNF(Left(ReciboData.monedaDoc & " " & ReciboData2.monedaDoc, isizes))
            Dfiscal.LineaDNF(Left(ReciboData.tasaCambioMoneda & " " & ReciboData2.tasaCambioMoneda, isizes))
            If ReciboData2.fechaInicio <> "" Then
                Dfiscal.LineaDNF(Left(ReciboData.fechaInicio & " " & ReciboData2.fechaInicio, isizes))
            End If
            If ReciboData2.totalDeudaInicial <> "" Then
                Dfiscal.LineaDNF(Left(ReciboData.totalDeudaInicial & " " & ReciboData2.totalDeudaInicial, isizes))
            End If
            If ReciboData2.totalPagosPrevios <> "" Then
                Dfiscal.LineaDNF(Left(ReciboData.totalPagosPrevios & " " & ReciboData2.totalPagosPrevios, isizes))
            End If
            If ReciboData2.totalRecibo <> "" Then
                Dfiscal.LineaDNF(Left(ReciboData.totalRecibo & " " & ReciboData2.totalRecibo, isizes))
            End If
            If ReciboData2.totalDeuda <> "" Then
                Dfiscal.LineaDNF(Left(ReciboData.totalDeuda & " " & ReciboData2.totalDeuda, isizes))
            End If
            If ReciboData2.listadoPagosCodif <> "" Then
                Dfiscal.LineaDNF(Left(ReciboData.titulodeMediosPagosCobros, isizes))
                ' listadoPagosCodif holds entries separated by " -!>", each made of "|"-separated
                ' parts. Every part is followed by "-", so "Efectivo|100" prints as
                ' "Efectivo-100-".
                Dim listadepagos() As String = Split(ReciboData2.listadoPagosCodif, " -!>")
                Dim jy, kw As Integer
                For jy = 0 To UBound(listadepagos)
                    Dim nombres() As String = Split(listadepagos(jy), "|")
                    Dim construir As String = ""
                    For kw = 0 To UBound(nombres)
                        construir = construir & nombres(kw) & "-"
                    Next
                    If construir <> "" Then
                        Dfiscal.LineaDNF(Left(construir, isizes))
                        ' Entries wider than the paper continue on further lines. With isizes 42
                        ' and a 100-character entry, characters 1–42 print first, then 43–84, then
                        ' 85–100.
                        If construir.Length > isizes Then
                            Dim wala As Integer
                            For wala = isizes + 1 To construir.Length Step isizes
                                Dfiscal.LineaDNF(Mid(construir, wala, isizes))
                            Next
                        End If
                    End If
                Next
            End If
            ' The receipt total from both objects is printed again, then the company name and RIF
            ' form the closing line.
            Dfiscal.LineaDNF(Left(ReciboData.totalRecibo, isizes))
            Dfiscal.LineaDNF(Left(ReciboData2.totalRecibo, isizes))
            'NOMBRE DE LA EMPRESA
            Dfiscal.LineaDNF(Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes))
            Dim cierreDNF As Int32 = Dfiscal.CerrarDNF()

            Dim respuestaOpera As Boolean = False
            ' The result reflects the AbrirDNF and CerrarDNF statuses.
            If StatusRes > 0 Or cierreDNF > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If
            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch err As Exception
            MsgBox("Ocurrió un Error en documento", 16, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends a new exchange rate with ConfigurarTasa. The rate is formatted with six integer and
    ''' two decimal digits, and commas are removed before CULng. Under a comma-decimal culture, 36.5
    ''' becomes "000036,50", then "00003650", and 3650 is sent. Returns True only when the call
    ''' returns 0, and it neither opens nor closes the port.
    ''' </summary>
    Friend Function QUO_CambiarTasaCambioUSD(t1 As Double) As Boolean
        Dim mybs As String
        Dim Nzeta As Int32
        mybs = Replace(Format(t1, "000000.00"), ",", "")
        Dim elcaso As Integer = 0
        Nzeta = Dfiscal.ConfigurarTasa(CULng(mybs))
        If Nzeta = 0 Then elcaso += 1
        If elcaso > 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Test print: a non-fiscal document with the 42-column company header, a blank line, textTest
    ''' as given (not cut to width), another blank line, then the close. A failing first blank line
    ''' abandons the document; otherwise only the CerrarDNF status sets the result.
    ''' </summary>
    Friend Function QUO_PrintText(ByVal textTest As String) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try

            Dim StatusRes As Int32
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento 
            HeaderDocsPrint(42)
            StatusRes = Dfiscal.LineaDNF("   ")
            If StatusRes > 0 Then Return QUO_AbortarDNF()
            StatusRes = Dfiscal.LineaDNF(textTest)
            'Print saltos blancos
            Dfiscal.LineaDNF("     ")
            StatusRes = Dfiscal.CerrarDNF()    ' cierra el documento
            Dim respuestaOpera As Boolean = False
            If StatusRes > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If

            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch ex As Exception
            QUO_CancelTR() ' para que cancele el documento anterior

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets the printer clock. The date loses slashes and dashes, so dd/mm/yyyy becomes ddmmyyyy.
    ''' The time is trimmed, loses its colons and is cut to four characters, so "14:35:20" becomes
    ''' "1435". Returns True only when ConfigurarFechaHora returns 0, and the port is not opened
    ''' here.
    ''' </summary>
    Friend Function QUO_CambiarFechaHora(ByVal Cfecha As String, ByVal Chora As String) As Boolean
        Cfecha = Replace(Cfecha, "/", "")
        Cfecha = Replace(Cfecha, "-", "")
        Chora = Replace(Chora.Trim, ":", "")
        Chora = Left(Chora, 4)
        Dim StatusRes As Int32
        StatusRes = Dfiscal.ConfigurarFechaHora(Cfecha, Chora)
        If StatusRes = 0 Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Writes the eight header lines in order and stops at the first failure. Each later call sits
    ''' in a single-line If, and in Visual Basic the statement after the colon belongs to that If,
    ''' so both the call and elcasix += 1 are skipped once Resulsx is non-zero. If the third call
    ''' fails, lines four to eight are never sent and False is returned.
    ''' </summary>
    Friend Function QUO_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, _
    ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim Resulsx As Integer = 0, elcasix As Integer = 0
        Resulsx = Dfiscal.ConfigurarLineasEncabezado(1, t1) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasEncabezado(2, t2) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasEncabezado(3, t3) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasEncabezado(4, t4) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasEncabezado(5, t5) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasEncabezado(6, t6) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasEncabezado(7, t7) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasEncabezado(8, t8) : elcasix += 1
        If Resulsx = 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Same stop-at-first-failure sequence for the eight footer lines, through
    ''' ConfigurarLineasCola.
    ''' </summary>
    Friend Function QUO_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, _
    ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim Resulsx As Integer = 0, elcasix As Integer = 0
        Resulsx = Dfiscal.ConfigurarLineasCola(1, t1) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasCola(2, t2) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasCola(3, t3) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasCola(4, t4) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasCola(5, t5) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasCola(6, t6) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasCola(7, t7) : elcasix += 1
        If Resulsx = 0 Then Resulsx = Dfiscal.ConfigurarLineasCola(8, t8) : elcasix += 1
        If Resulsx = 0 Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Builds barcode text prefixed with cmd according to SItipCodBar. Type 0 accepts only numbers
    ''' and zero-pads them to 12 digits, so "123" yields cmd &amp; "000000000123"; non-numeric input
    ''' gives an empty string. Types 1–3 cut the data to 20 characters and 4–5 to 120. Any other
    ''' type returns an empty string, which the fiscal methods treat as nothing to print.
    ''' </summary>
    Public Function QUO_CodigoBarra(ByVal inuma As String, ByVal cmd As String) As String
        Dim reserv As String = ""
        If SItipCodBar = 0 Then
            If IsNumeric(inuma) Then
                ' Left(…, 12) keeps the first twelve characters, so a number with more than 12
                ' digits loses its trailing digits.
                reserv = cmd & Left(Format(Val(inuma), "000000000000"), 12)
            Else
                reserv = ""
            End If
        ElseIf SItipCodBar = 1 Then
            reserv = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            reserv = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            reserv = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            reserv = cmd & Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            reserv = cmd & Left(inuma, 120)
        End If
        Return reserv
    End Function
    ''' <summary>
    ''' Registers payments on an open fiscal document. For any medium other than category 11, one
    ''' PagoCF sends Mipago under MedioP. For category 11 the MontosPagados positions are sent one
    ''' by one: 0→1, 1→2, 2→3, 3→4, 4→10, 5→6, 6→5, 7→7, 9→4 and 10→10. Position 8 is never read,
    ''' but the array still needs at least 11 entries.
    ''' </summary>
    Private Function QUO_MediosdePagos(MedioP As String, MontosPagados() As Double, _
                      MontosPagadosDet() As String, ByVal Mipago As Double, MontoPagado As Double) As Boolean
        Dim StatusRes As Integer
        Dim variosPagos As Prod_listados
        variosPagos = New Prod_listados

        ' DevCategoriaMedioPagoSTR is called on a fresh Prod_listados, and only the text it
        ' returns for category 11 separates the split path from the single payment.
        If MedioP <> variosPagos.DevCategoriaMedioPagoSTR(11) Then
            Dim Mpagos As String
            ' Amounts are formatted by My_Formati with decTot decimals, and only commas are
            ' removed before sending.
            Mpagos = Replace(My_Formati(Mipago, decTot, 0), ",", "")
            StatusRes = Dfiscal.PagoCF(1, MedioP, Mpagos, False)
            If StatusRes > 0 Then Return False

            Return True
        Else
            Dim ba1, abb, jkl, elcaso, comienza As Integer
            Dim ssum As Double = 0
            For ba1 = 0 To UBound(MontosPagados)
                If IsNumeric(MontosPagados(ba1)) Then
                    ssum += MontosPagados(ba1)
                End If
            Next
            ' Any shortfall against MontoPagado is added to position 3. Paying 50 and 30 against
            ' 100 leaves 20, so position 3 grows by 20 and is sent as category 4. Arrays are
            ' reference types, so the caller's array sees this change.
            If ssum < MontoPagado Then
                Dim vldif As Double = MontoPagado - ssum
                MontosPagados(3) += vldif
            End If
            Dim pagoffin As Double = 0

            If MontosPagados(0) > 0 Then
                Dim MpagosEF As String
                MpagosEF = Replace(My_Formati(MontosPagados(0), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(1), MpagosEF, False)
                comienza += 1
                ' A rejected payment (status above zero) is not retried under its own medium; its
                ' amount is added to pagoffin instead.
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(0)
                End If
            End If
            If MontosPagados(1) > 0 Then
                Dim MpagosTD As String
                MpagosTD = Replace(My_Formati(MontosPagados(1), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(2), MpagosTD, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(1)
                End If
            End If
            If MontosPagados(2) > 0 Then
                Dim MpagosTC As String
                MpagosTC = Replace(My_Formati(MontosPagados(2), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(3), MpagosTC, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(2)
                End If
            End If
            If MontosPagados(3) > 0 Then
                Dim MpagosCH As String
                MpagosCH = Replace(My_Formati(MontosPagados(3), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(4), MpagosCH, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(3)
                End If
            End If
            If MontosPagados(4) > 0 Then
                Dim MpagosOB As String
                MpagosOB = Replace(My_Formati(MontosPagados(4), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(10), MpagosOB, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(4)
                End If
            End If
            If MontosPagados(5) > 0 Then
                Dim MpagosTR As String
                MpagosTR = Replace(My_Formati(MontosPagados(5), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(6), MpagosTR, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(5)
                End If
            End If
            If MontosPagados(6) > 0 Then
                Dim MpagosPC As String
                MpagosPC = Replace(My_Formati(MontosPagados(6), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(5), MpagosPC, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(6)
                End If
            End If
            If MontosPagados(7) > 0 Then
                Dim MpagosCH As String
                MpagosCH = Replace(My_Formati(MontosPagados(7), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(7), MpagosCH, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(7)
                End If
            End If
            If MontosPagados(9) > 0 Then
                Dim MpagosCH As String
                MpagosCH = Replace(My_Formati(MontosPagados(9), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(4), MpagosCH, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(9)
                End If
            End If
            If MontosPagados(10) > 0 Then
                Dim MpagosCH As String
                MpagosCH = Replace(My_Formati(MontosPagados(10), decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(10), MpagosCH, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    pagoffin += MontosPagados(10)
                End If
            End If
            'cambia medio de pagos para el debug del sistema
            If elcaso > 0 And pagoffin > 0 Then
                ' Reached only when at least one payment was rejected: the rejected total is sent
                ' once more as category 4, and that single call decides the result. With no
                ' rejections the function falls through to the final True.
                Dim MpagosCH As String
                MpagosCH = Replace(My_Formati(pagoffin, decTot, 0), ",", "")
                StatusRes = Dfiscal.PagoCF(1, variosPagos.DevCategoriaMedioPagoSTR(4), MpagosCH, False)
                comienza += 1
                If StatusRes > 0 Then
                    elcaso += 1
                    Return False
                Else
                    Return True
                End If
            End If
            'FIN EL CAMBIAZO
        End If
        ' True also covers the case where every partial amount was zero and nothing was sent.
        Return True
    End Function

    ''' <summary>
    ''' Builds an item code according to CodPartfis. Mode 1 uses the code alone. Mode 2 adds the
    ''' quantity with commas and periods removed, so "2,50" adds "250". Mode 3 adds the order and
    ''' item numbers, and mode 4 adds those plus a five-digit random suffix. Mode 5 uses the code,
    ''' the item and a six-digit random suffix. Any other mode returns an empty string.
    ''' </summary>
    Private Function PrepareCodeClic(ecode As String, lacant As String, elpedid As String, elitem As Integer) As String
        Dim reserv As String = ""
        ' Randomize reseeds Rnd from the system timer, so the suffixes differ between calls.
        Randomize()
        If CodPartfis = 1 Then
            reserv = ecode
        ElseIf CodPartfis = 2 Then
            reserv = ecode & Replace(Replace(lacant, ",", ""), ".", "")
        ElseIf CodPartfis = 3 Then
            reserv = ecode & elpedid & elitem

        ElseIf CodPartfis = 4 Then
            ' Rnd is below 1, so 10000 × Rnd stays below 10000 and the "00000" format gives five
            ' digits. Mode 5 does the same with 100000 and six digits.
            Dim r1 As String = Format(Val((10000 * Rnd)), "00000")
            reserv = ecode & elpedid & elitem & r1
        ElseIf CodPartfis = 5 Then
            Dim r1 As String = Format(Val((100000 * Rnd)), "000000")
            reserv = ecode & elitem & r1

        End If

        Return reserv
    End Function

    ''' <summary>
    ''' Prints the centred block that opens most non-fiscal documents here: the "SENIAT" text, RIF,
    ''' name, address and phone, then one blank line. Name, address and phone are cut to Isizes
    ''' before centring; the RIF is not. The padding (Isizes − length) / 2 is rounded half-to-even
    ''' when passed to Space: with Isizes 42, "SENIAT" gets 18 spaces and an 11-character name gets
    ''' 15.5 → 16.
    ''' </summary>
    Private Sub HeaderDocsPrint(ByVal Isizes As Integer)
        Dfiscal.LineaDNF(Space((Isizes - "SENIAT".Length) / 2) & "SENIAT")
        Dfiscal.LineaDNF(Space((Isizes - RifEmpresa.ToString.Length) / 2) & RifEmpresa.ToString)
        Dfiscal.LineaDNF(Space((Isizes - Left(NombreEmpresa.ToString, Isizes).Length) / 2) & Left(NombreEmpresa.ToString, Isizes))  ' y razón social
        Dfiscal.LineaDNF(Space((Isizes - Left(DirEmpresa.ToString, Isizes).Length) / 2) & Left(DirEmpresa.ToString, Isizes))
        Dfiscal.LineaDNF(Space((Isizes - Left(TelEmpresa.ToString, Isizes).Length) / 2) & Left(TelEmpresa.ToString, Isizes))
        Dfiscal.LineaDNF(" ")  ' una linea positiva siempre luego del header
    End Sub

    ''' <summary>
    ''' Prints a fiscal invoice from the grid in Obji. It opens the document with AbrirCF(0, …),
    ''' then prints the customer comment lines, one item per grid row, the optional discount and
    ''' surcharge, and the subtotal carrying any IGTF amount. Trailing comments, the payments and
    ''' CerrarCF follow. Early exits call QUO_CancelTR and return False. Only a successful finish
    ''' closes the port. Grid columns read: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax
    ''' name.
    ''' </summary>
    Friend Function QUOLegal(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, _
        Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, _
        clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, _
        FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, _
        MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, _
        mensajeNuevo As String, PedNum As Int32, nota1 As String, _
        nota2 As String, NmontoIGTF As Double) As Boolean
        Dim DbT1 As DataGridView = Obji, tasa As Double, mTx As Double, tasImp As Int16, StatusRes As Int32, jkj As Integer = 42

        ' Operacion
        QUO_Iniciopts()
        ' A status error here only cancels the pending document and carries on. Printing is
        ' refused only when PFNerror is already True.
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Thread.Sleep(1)

        ' siempre debe revisar antes de cada documento - para saber si hay algún error de la última jornada

        If PFNerror = True Then
            QUO_CancelTR()
            Return False
        End If
        Try
            Dim py, uy, lli, ntc As Integer
            Dim tipoDcto As UShort
            py = 42
            ' The customer ID is cut to 16 characters, and the three empty strings fill the slots
            ' that the credit-note version uses for the affected invoice data.
            StatusRes = Dfiscal.AbrirCF(0, clinti, Left(cii, 16), "", "", "")
            If StatusRes > 0 Then
                QUO_CancelTR()
                Return False
            End If
            Dim numFiscal As UInteger
            numFiscal = Dfiscal.RetornoAbrirCF.uiNumeroDocumento
            'Imprime cabec
            If diri <> Nothing Then
                ' Comment lines are limited to py = 42 characters. An address longer than 43
                ' characters gets a second line with characters 43 to 84; anything beyond that is
                ' not printed.
                StatusRes = Dfiscal.LineaComentarioCF(Left(diri, py))
                If diri.Length > py + 1 Then
                    StatusRes = Dfiscal.LineaComentarioCF(Mid(diri, py + 1, py))
                End If
            End If
            Dim renglon3 As String = ""
            If tili <> Nothing Then
                renglon3 &= "Tlf: " & tili & " "
            End If
            ' Phone and operator share one comment line, cut to 42 characters.
            If (OperadorDiariodeTurno <> "") Then renglon3 &= "Operador: " & OperadorDiariodeTurno
            If renglon3 <> "" Then
                StatusRes = Dfiscal.LineaComentarioCF(Left(renglon3, py))
            End If
            renglon3 = ""
            ' mensajeNuevo is sent here as its own line even when empty, and again after the
            ' subtotal when it is longer than two characters.
            renglon3 = Left(mensajeNuevo, py)
            StatusRes = Dfiscal.LineaComentarioCF(Left(renglon3, py))
            renglon3 = ""
            ' The seller line is sent even when it stays empty, which happens when vendedor has
            ' two characters or fewer.
            If vendedor.Length > 2 Then renglon3 &= Left("Vend: " & vendedor, py)
            StatusRes = Dfiscal.LineaComentarioCF(Left(renglon3, py))

            'Transportado
            If Transporte <> Nothing Then
                StatusRes = Dfiscal.LineaComentarioCF(Left(Transporte & " " & CajasBul, py))
            End If
            If Cond_pago = True Then
                StatusRes = Dfiscal.LineaComentarioCF(Left("VENTA A CREDITO, Vence: " & FechaVence, py))
            Else
                StatusRes = Dfiscal.LineaComentarioCF(Left("VENTA DE CONTADO", py))
            End If
            StatusRes = Dfiscal.LineaComentarioCF(Left(StrDup(py, "="), py))
            Thread.Sleep(1)
            ' el sistema revisa si la impresora presento un error que necesite resolver antes de continuar
            If PFNerror = True Then
                QUO_CancelTR()
                Return False
            End If


            Dim ta1 As Integer
            For ta1 = 0 To DbT1.Rows.Count() - 1
                ' The tax name in column 5 picks the code sent with the item. DevTaxNameSTR
                ' entries 0, 1, 2, 3 and 5 map to codes 0 to 4, and anything else, including entry
                ' 4, maps to 5.
                If DbT1.Item(5, ta1).Value = DevTaxNameSTR(0) Then
                    tipoDcto = 0       'exento                                         
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(1) Then
                    tipoDcto = 1       'iva g                                       
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(2) Then
                    tipoDcto = 2       'iva r                                        
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(3) Then
                    tipoDcto = 3       'iva a                                         
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(5) Then
                    tipoDcto = 4       ' iva p 
                Else
                    tipoDcto = 5
                End If                                    ' servicio

                tasa = DbT1.Item(3, ta1).Value
                mTx = tasa * CDbl(DbT1.Item(0, ta1).Value)
                Dim produz As String = DbT1.Item(2, ta1).Value
                ' With ModMain.Fis1 set, the code from column 1 is placed before the description.
                If ModMain.Fis1 Then produz = DbT1.Item(1, ta1).Value.ToString & " " & DbT1.Item(2, ta1).Value
                Dim producxNumber As String = produz
                Dim vvspcio As Double = 0
                ' Rows with zero or negative quantity are printed only as comments and add nothing
                ' to the invoice total.
                If CDbl(DbT1.Item(0, ta1).Value) <= 0 Then
                    StatusRes = Dfiscal.LineaComentarioCF(Left(ReemP(producxNumber), jkj))
                Else

                    Dim uns As Double = CDbl(DbT1.Item(3, ta1).Value)
                    ' The line total is price × quantity rounded through My_Formati with decTot
                    ' decimals. ItemFactura receives this total, not the unit price.
                    Dim untot As Double = My_Formati(uns * CDbl(DbT1.Item(0, ta1).Value), decTot, 0)
                    ' For quantities other than 1, the text becomes the raw quantity, " x ", the
                    ' currency symbol from Mone and the price, followed by the description.
                    If CDbl(DbT1.Item(0, ta1).Value) <> 1 Then
                        producxNumber = DbT1.Item(0, ta1).Value & " x " & ModMain.Mone.ToString & uns & " " & produz
                    Else
                        producxNumber = produz
                    End If
                    producxNumber = ReemP(producxNumber)
                    If producxNumber.Length > 20 Then
                        Do Until producxNumber.Length <= 20
                            StatusRes = Dfiscal.LineaComentarioCF(Left(producxNumber, jkj))
                            Dim ml1 As Integer = jkj
                            If producxNumber.Length < jkj + 1 Then ml1 = producxNumber.Length
                            producxNumber = Mid(producxNumber, ml1 + 1)
                        Loop
                    End If
                    ' Both commas and periods are stripped, so the amount reaches the printer as
                    ' plain digits; a total formatted as 25.00 is sent as 2500.
                    Dim MontoUNS As String = Replace(Replace(My_Formati(untot, decTot, 0), ",", ""), ".", "")
                    StatusRes = Dfiscal.ItemFactura(0, Left(ReemP(producxNumber), jkj), MontoUNS, tipoDcto)
                    ' A rejected item reads the status and cancels the document, but the loop goes
                    ' on with the remaining rows.
                    If StatusRes > 0 Then
                        QUO_GetReadStatus()
                        QUO_CancelTR()
                    End If
                End If
            Next
            If prdes > 0 Then
                ' The percentage is formatted with two integer and two decimal digits, and commas
                ' are removed. Under a comma-decimal culture, 5 becomes "05,00" and is sent as
                ' "0500".
                Dim dess1 As String = Replace(Format(prdes, "00.00"), ",", "")
                StatusRes = Dfiscal.DescuentoGlobal("Descuento Gral", dess1)
                If StatusRes > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim dess1 As String = Replace(Format(prRec, "00.00"), ",", "")
                StatusRes = Dfiscal.RecargoGlobal("Recargo Gral", dess1)
                If StatusRes > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            ' The subtotal call carries the IGTF amount when there is one and 0 otherwise. A
            ' failure here cancels and ends the invoice.
            If NmontoIGTF > 0 Then
                Dim SUBSI As String = Replace(My_Formati(NmontoIGTF, decTot, 0), ",", "")
                StatusRes = Dfiscal.SubtotalCF(SUBSI)
            Else
                StatusRes = Dfiscal.SubtotalCF(0)
            End If

            If StatusRes > 0 Then
                QUO_CancelTR()
                Return False
            End If
            'IMPRESION DE CODIGO DE BARRA
            If Fis5 Then
                ' Inside the Fis5 check, the barcode also needs SIcodigobarra. PedNum is converted
                ' to text for QUO_CodigoBarra and sent with the prefix "y".
                If SIcodigobarra Then
                    Dim VEZ1 As String = QUO_CodigoBarra(PedNum, "y")
                    If VEZ1 <> "" Then StatusRes = Dfiscal.LineaComentarioCF(VEZ1)

                End If
            End If
            'Imprime los mensajes de los seriales
            If mensajeNuevo.Length > 2 Then StatusRes = Dfiscal.LineaComentarioCF(Left(mensajeNuevo, py))



            ' FisMsgDynamic prints in up to two 42-character lines, the second only when it
            ' exceeds 43 characters.
            If FisMsgDynamic.Length > 2 Then
                StatusRes = Dfiscal.LineaComentarioCF(Left(FisMsgDynamic.ToString, py))
                If FisMsgDynamic.Length > py + 1 Then
                    StatusRes = Dfiscal.LineaComentarioCF(Mid(FisMsgDynamic.ToString, py + 1, py))
                End If
            End If

            ' With Fis8 set, a line built by ColetillaTasaCambioFiscal from the document total is
            ' added.
            If Fis8 Then
                StatusRes = Dfiscal.LineaComentarioCF(ModMain.ColetillaTasaCambioFiscal(MontoTotalPropio, 0))
            End If
            If NmontoIGTF > 0 Then
                StatusRes = Dfiscal.LineaComentarioCF(Left("PAGO DIVISAS IGTF 3,00% " & NmontoIGTF, py))
            End If

            If Cond_pago = True Then
                ' Credit sales send a single PagoCF for Mipago1 under det_Pago. Cash sales go
                ' through QUO_MediosdePagos, whose Boolean is turned into 0 for success or 1 for
                ' failure so the same status test applies.
                Dim Mpagos As String
                Mpagos = Replace(My_Formati(Mipago1, decTot, 0), ",", "")

                StatusRes = Dfiscal.PagoCF(1, det_Pago, Mpagos, False)
            Else
                StatusRes = If(QUO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio), 0, 1)
            End If
            If StatusRes > 0 Then
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If
            ' A failed CerrarCF cancels and raises PFNerror, so later fiscal documents are refused
            ' until the flag is cleared. That path reads the status again and returns False
            ' without calling QUO_CerrarPuerto.
            StatusRes = Dfiscal.CerrarCF()
            If StatusRes > 0 Then
                QUO_CancelTR()
                PFNerror = True
            End If
            If PFNerror = False Then
                QUO_CerrarPuerto()
                Return True
            Else
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If

        Catch err As Exception
            ' Any exception shows a message, cancels the document and raises PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", 16, "Error al facturar")
            QUO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a fiscal credit note with the same sequence as QUOLegal. AbrirCF is called with type
    ''' 2 and the affected-document data nota2, nota1 and serialprt1, and no Fis8 exchange-rate line
    ''' is added. Empty customer name, ID or printer serial are replaced by "No Aplica" before the
    ''' document is opened.
    ''' </summary>
    Friend Function QUOLegNotaCr(det_Pago As String, Obji As Object, MontoTotalPropio As Double, prdes As Double, _
      Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, _
      clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, _
      FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, _
      MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, _
      mensajeNuevo As String, PedNum As Int32, nota1 As String, _
      nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean
        Dim DbT1 As DataGridView = Obji, tasa As Double, mTx As Double, tasImp As Int16, StatusRes As Int32, jkj As Integer = 42

        ' Operacion
        QUO_Iniciopts()
        ' Here any status error sets PFNerror, so the check just below cancels and refuses the
        ' credit note instead of carrying on.
        If QUO_GetReadStatus() Then PFNerror = True
        Thread.Sleep(10)
        ' siempre debe revisar antes de cada documento - para saber si hay algún error de la última jornada

        If PFNerror = True Then
            QUO_CancelTR()

            Return False

        End If
        Try
            Dim py, uy, lli, ntc As Integer
            Dim tipoDcto As UShort
            py = 42
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' Argument order: type, name, ID cut to 16 characters, then nota2, nota1 and
            ' serialprt1.
            StatusRes = Dfiscal.AbrirCF(2, clinti, Left(cii, 16), nota2, nota1, serialprt1)
            If StatusRes > 0 Then
                QUO_CancelTR()
                Return False
            End If
            Dim numFiscal As UInteger
            numFiscal = Dfiscal.RetornoAbrirCF.uiNumeroDocumento

            'Imprime cabec
            If diri <> Nothing Then
                StatusRes = Dfiscal.LineaComentarioCF(Left(diri, py))
                If diri.Length > py + 1 Then
                    StatusRes = Dfiscal.LineaComentarioCF(Mid(diri, py + 1, py))
                End If
            End If
            Dim renglon3 As String = ""
            If tili <> Nothing Then
                renglon3 &= "Tlf: " & tili & " "
            End If
            If (OperadorDiariodeTurno <> "") Then renglon3 &= "Operador: " & OperadorDiariodeTurno
            If renglon3 <> "" Then
                StatusRes = Dfiscal.LineaComentarioCF(Left(renglon3, py))
            End If
            renglon3 = ""
            renglon3 = Left(mensajeNuevo, py)
            StatusRes = Dfiscal.LineaComentarioCF(Left(renglon3, py))
            renglon3 = ""
            If vendedor.Length > 2 Then renglon3 &= Left("Vend: " & vendedor, py)
            StatusRes = Dfiscal.LineaComentarioCF(Left(renglon3, py))

            'Transportado
            If Transporte <> Nothing Then
                ' Transport text gets a second line starting at character 43 when it is longer
                ' than 40 characters. CajasBul is not printed on credit notes.
                StatusRes = Dfiscal.LineaComentarioCF(Left(Transporte, py))
                If Transporte.Length > 40 Then
                    Dfiscal.LineaComentarioCF(Mid(Transporte, py + 1, py))
                End If
            End If
            If Cond_pago = True Then
                StatusRes = Dfiscal.LineaComentarioCF(Left("VENTA A CREDITO, Vence: " & FechaVence, py))
            Else
                StatusRes = Dfiscal.LineaComentarioCF(Left("VENTA DE CONTADO", py))
            End If
            StatusRes = Dfiscal.LineaComentarioCF(Left(StrDup(py, "="), py))
            Thread.Sleep(1)
            ' el sistema revisa si la impresora presento un error que necesite resolver antes de continuar
            If PFNerror = True Then
                QUO_CancelTR()
                Return False
            End If

            Dim ta1 As Integer
            For ta1 = 0 To DbT1.Rows.Count() - 1
                ' Same tax-code mapping as the invoice: DevTaxNameSTR entries 0–3 and 5 give codes
                ' 0–4, and anything else gives 5.
                If DbT1.Item(5, ta1).Value = DevTaxNameSTR(0) Then
                    tipoDcto = 0       'exento                                         
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(1) Then
                    tipoDcto = 1       'iva g                                       
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(2) Then
                    tipoDcto = 2       'iva r                                        
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(3) Then
                    tipoDcto = 3       'iva a                                         
                ElseIf DbT1.Item(5, ta1).Value = DevTaxNameSTR(5) Then
                    tipoDcto = 4       ' iva p 
                Else
                    tipoDcto = 5
                End If                                    ' servicio

                tasa = DbT1.Item(3, ta1).Value
                mTx = tasa * CDbl(DbT1.Item(0, ta1).Value)
                Dim produz As String = DbT1.Item(2, ta1).Value
                If ModMain.Fis1 Then produz = DbT1.Item(1, ta1).Value.ToString & " " & DbT1.Item(2, ta1).Value
                Dim producxNumber As String = produz
                Dim vvspcio As Double = 0

                If CDbl(DbT1.Item(0, ta1).Value) <= 0 Then
                    StatusRes = Dfiscal.LineaComentarioCF(Left(ReemP(producxNumber), jkj))
                Else
                    Dim uns As Double = CDbl(DbT1.Item(3, ta1).Value)
                    Dim untot As Double = My_Formati(uns * CDbl(DbT1.Item(0, ta1).Value), decTot, 0)
                    If CDbl(DbT1.Item(0, ta1).Value) <> 1 Then
                        producxNumber = DbT1.Item(0, ta1).Value & " x " & ModMain.Mone.ToString & uns & " " & produz
                    Else
                        producxNumber = produz
                    End If
                    producxNumber = ReemP(producxNumber)
                    ' Same wrapping as the invoice: 42-character comment lines until 20 or fewer
                    ' characters remain for the item text.
                    If producxNumber.Length > 20 Then
                        Do Until producxNumber.Length <= 20
                            StatusRes = Dfiscal.LineaComentarioCF(Left(producxNumber, jkj))
                            Dim ml1 As Integer = jkj
                            If producxNumber.Length < jkj + 1 Then ml1 = producxNumber.Length
                            producxNumber = Mid(producxNumber, ml1 + 1)
                        Loop
                    End If
                    Dim MontoUNS As String = Replace(Replace(My_Formati(untot, decTot, 0), ",", ""), ".", "")
                    StatusRes = Dfiscal.ItemFactura(0, Left(ReemP(producxNumber), jkj), MontoUNS, tipoDcto)
                    If StatusRes > 0 Then
                        QUO_GetReadStatus()
                        QUO_CancelTR()
                    End If
                End If
            Next
            If prdes > 0 Then
                Dim dess1 As String = Replace(Format(prdes, "00.00"), ",", "")
                StatusRes = Dfiscal.DescuentoGlobal("Descuento Gral", dess1)
                If StatusRes > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim dess1 As String = Replace(Format(prRec, "00.00"), ",", "")
                StatusRes = Dfiscal.RecargoGlobal("Recargo Gral", dess1)
                If StatusRes > 0 Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            If NmontoIGTF > 0 Then
                Dim SUBSI As String = Replace(My_Formati(NmontoIGTF, decTot, 0), ",", "")
                StatusRes = Dfiscal.SubtotalCF(SUBSI)
            Else
                StatusRes = Dfiscal.SubtotalCF(0)
            End If

            If StatusRes > 0 Then
                QUO_CancelTR()
                Return False
            End If
            'IMPRESION DE CODIGO DE BARRA
            If Fis5 Then
                If SIcodigobarra Then
                    Dim VEZ1 As String = QUO_CodigoBarra(PedNum, "y")
                    If VEZ1 <> "" Then StatusRes = Dfiscal.LineaComentarioCF(VEZ1)
                End If
            End If
            'Imprime los mensajes de los seriales
            If mensajeNuevo.Length > 2 Then StatusRes = Dfiscal.LineaComentarioCF(Left(mensajeNuevo, py))


            If FisMsgDynamic.Length > 2 Then
                StatusRes = Dfiscal.LineaComentarioCF(Left(FisMsgDynamic.ToString, py))
                If FisMsgDynamic.Length > py + 1 Then
                    StatusRes = Dfiscal.LineaComentarioCF(Mid(FisMsgDynamic.ToString, py + 1, py))
                End If
            End If

            If NmontoIGTF > 0 Then
                StatusRes = Dfiscal.LineaComentarioCF(Left("PAGO DIVISAS IGTF 3,00% " & NmontoIGTF, py))
            End If

            If Cond_pago = True Then
                Dim Mpagos As String
                Mpagos = Replace(My_Formati(Mipago1, decTot, 0), ",", "")

                StatusRes = Dfiscal.PagoCF(1, det_Pago, Mpagos, False)
            Else
                StatusRes = If(QUO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoTotalPropio), 0, 1)
            End If
            If StatusRes > 0 Then
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If
            ' Closing and error handling match QUOLegal.
            StatusRes = Dfiscal.CerrarCF()
            If StatusRes > 0 Then
                QUO_CancelTR()
                PFNerror = True
            End If
            If PFNerror = False Then
                QUO_CerrarPuerto()
                Return True
            Else
                If QUO_GetReadStatus() Then QUO_CancelTR()
                Return False
            End If

        Catch err As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", 16, "Error al facturar")
            QUO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice (itipo 0), credit note (1) or debit note (any other
    ''' value). It reads the same grid columns as the fiscal documents plus column 16, a per-line
    ''' discount percentage. Subtotal, discount, surcharge, tax bases b1–b3 and be, taxes i1–i3 and
    ''' the total are printed as passed in, not recomputed from the rows.
    ''' </summary>
    Friend Function QUO_CopiaFull(nrft As Integer, det_Pago As String, Obji As Object, SubTotal As Double, MontoTotalPropio As Double, prdes As Double, _
    Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, TporOtrIva As Double, Tot_imp4 As Double, _
    Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, _
    FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, _
    MontosPagados() As Double, MontosPagadosDet() As String, Mipago As Double, _
    mensajeNuevo As String, PedNum As Integer, b1 As Double, b2 As Double, b3 As Double, be As Double, _
    i1 As Double, i2 As Double, i3 As Double, isizes As Short, itipo As Short, _
    nota1 As String, nota2 As String, serialprt1 As String) As Boolean
        ' Imprime la copia de la Factura
        QUO_Iniciopts()
        Dim DbT1 As DataGridView = Obji
        ' The copy starts like the other non-fiscal prints: open the port, cancel any pending
        ' document if the status reports an error, then AbrirDNF.
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            Dim TasaDb As Double
            Dim j As Integer
            Dim StatusRes As Int32
            Dim MontoT, mm3 As Double
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento 
            ' "COPIA" is the first line, before the company block. If it fails, the document is
            ' abandoned.
            StatusRes = Dfiscal.LineaDNF("COPIA")
            If StatusRes > 0 Then Return QUO_AbortarDNF()
            HeaderDocsPrint(isizes)
            If clinti <> Nothing Then
                StatusRes = Dfiscal.LineaDNF("CLIENTE: " & Left(clinti, isizes - 9))
            End If
            ' "CLIENTE: " takes 9 columns, so with isizes 42 the first line holds 33 characters of
            ' the name. The rest, from character 34 and in capitals, goes on a second line of up
            ' to 42.
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then Dfiscal.LineaDNF(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            If cii <> Nothing Then
                StatusRes = Dfiscal.LineaDNF(Left(IDpais.ToString & ": " & cii, isizes))
            End If
            If diri <> Nothing Then
                StatusRes = Dfiscal.LineaDNF(Left(diri, isizes))
            End If
            If diri <> Nothing AndAlso diri.Length > isizes Then
                StatusRes = Dfiscal.LineaDNF(Mid(diri, isizes + 1, isizes))
            End If
            If tili <> Nothing Then
                StatusRes = Dfiscal.LineaDNF(Left("Tlf: " & tili, isizes))
            End If

            'Vendedor, pedido y transportistas
            Dim renglon3 As String = ""
            ' The order number fills a 19-character slot plus two spaces, which leaves isizes − 21
            ' for the seller.
            renglon3 = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then renglon3 &= Left("Vend: " & vendedor, isizes - 21)
            StatusRes = Dfiscal.LineaDNF(renglon3)
            renglon3 = ""

            If CajasBul <> Nothing Then
                renglon3 = Left("Bultos: " & CajasBul, 15) & "  "
            End If
            If Transporte <> "" Then
                renglon3 &= Left("Transp: " & Transporte, isizes - 17)
            End If
            If renglon3.Length > 1 Then
                StatusRes = Dfiscal.LineaDNF(renglon3)
            End If
            If Cond_pago = True Then
                StatusRes = Dfiscal.LineaDNF(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else : StatusRes = Dfiscal.LineaDNF("VENTA DE CONTADO")
            End If
            If itipo = 0 Then
                ' The number is zero-padded to eight digits and pushed to the right edge.
                ' "FACTURA: " (9) + isizes − 17 spaces + 8 digits = isizes, so 125 prints as
                ' 00000125 ending at column 42 when isizes is 42. The 16-character note headings
                ' use isizes − 24 instead.
                StatusRes = Dfiscal.LineaDNF("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                StatusRes = Dfiscal.LineaDNF("FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                StatusRes = Dfiscal.LineaDNF("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                StatusRes = Dfiscal.LineaDNF("FECHA: " & FechaEmite)
                ' Paper wider than 77 columns puts the affected document, its date and the printer
                ' serial on one line; narrower paper uses three.
                If isizes > 77 Then
                    StatusRes = Dfiscal.LineaDNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    StatusRes = Dfiscal.LineaDNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    StatusRes = Dfiscal.LineaDNF(Left("DE FECHA: " & nota2, isizes))
                    StatusRes = Dfiscal.LineaDNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                StatusRes = Dfiscal.LineaDNF("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                StatusRes = Dfiscal.LineaDNF("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    StatusRes = Dfiscal.LineaDNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    StatusRes = Dfiscal.LineaDNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    StatusRes = Dfiscal.LineaDNF(Left("DE FECHA: " & nota2, isizes))
                    StatusRes = Dfiscal.LineaDNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            For j = 0 To DbT1.Rows.Count() - 1
                Dim tipoDcto As String
                If (DbT1.Item(5, j).Value = DevTaxNameSTR(0)) Then
                    tipoDcto = "(E)"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(1)) Then
                    tipoDcto = ModMain.Iva1 & "%"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(2)) Then
                    tipoDcto = ModMain.Iva2 & "%"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(3)) Then
                    tipoDcto = ModMain.Iva3 & "%"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(4)) Then
                    tipoDcto = 0 & "%"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(5)) Then
                    tipoDcto = "P"
                Else
                    tipoDcto = "(E)"
                End If
                ' Column 16 is a discount percentage, and non-numeric values count as 0. The net
                ' price is mm3 = price − price × rate / 100, so 200 at 10% gives 180, and three
                ' units give MontoT 540.
                If IsNumeric(DbT1.Item(16, j).Value) Then TasaDb = DbT1.Item(16, j).Value Else TasaDb = 0
                mm3 = CDbl(DbT1.Item(3, j).Value) - CDbl(DbT1.Item(3, j).Value) * TasaDb / 100
                MontoT = mm3 * CDbl(DbT1.Item(0, j).Value)
                Dim produz As String = DbT1.Item(2, j).Value
                If Fis1 Then produz = DbT1.Item(1, j).Value.ToString & "-" & DbT1.Item(2, j).Value
                Dim renglon As String = produz ' no se ha sacado serial
                ' Only exempt rows are tagged "(E)"; every other tax type, including "P", prints
                ' as "(G)".
                Dim tippp As String = "(G)"
                If tipoDcto = "(E)" Then tippp = "(E)"
                If CDbl(DbT1.Item(0, j).Value) <= 0 Then
                    StatusRes = Dfiscal.LineaDNF(Left(renglon, isizes)) ' por aqui no debe estar
                Else
                    'IMPORTACION DE RENGLONES CORREGIDOS 
                    If isizes > 77 Then
                        ' Wide layout: quantity right-aligned in 9, description in isizes − 44,
                        ' the tag, then unit price and total in 14 columns each, with single
                        ' spaces between. 9 + 1 + (isizes − 44) + 1 + 3 + 1 + 14 + 1 + 14 =
                        ' isizes.
                        Dfiscal.LineaDNF(Right(Space(9) & My_Formati(CDbl(DbT1.Item(0, j).Value), 3, 0), 9) & " " & _
                                         (Left(renglon.ToUpper & Space(isizes - 44), isizes - 44)) & " " & tippp & " " & _
                                         Right(Space(14) & Format(mm3, "#,##0.00"), 14) & " " & Right(Space(14) & Format(MontoT, "#,##0.00"), 14))
                    Else
                        ' Narrow layout: the description in isizes − 22, then the tag and a
                        ' 17-column amount, making isizes in all. Quantities other than 1 first
                        ' get a "qty x price" line and then show the line total.
                        If CDbl(DbT1.Item(0, j).Value) = 1 Then
                            StatusRes = Dfiscal.LineaDNF(Left(renglon & Space(isizes), isizes - 22) & " " & tippp & " " & Right(Space(17) & _
                                 ModMain.Mone.ToString & Format(mm3, "#,##0.00"), 17))
                        Else
                            Dfiscal.LineaDNF(My_Formati(CDbl(DbT1.Item(0, j).Value), 3, 0) & " x " & ModMain.Mone.ToString & Format(mm3, "#,##0.00"))
                            StatusRes = Dfiscal.LineaDNF(Left(renglon & Space(isizes), isizes - 22) & " " & tippp & " " & _
                                          Right(Space(17) & ModMain.Mone.ToString & Format(MontoT, "#,##0.00"), 17))
                        End If
                    End If
                End If
            Next
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' Summary lines use the layout of an isizes − 18 label plus a 17-column amount, with
            ' the currency symbol inside the amount.
            StatusRes = Dfiscal.LineaDNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If prdes > 0 Then
                Dim dess1 As String = Format(CDbl(prdes), "00.00")
                StatusRes = Dfiscal.LineaDNF(Left("DESCUENTO " & dess1 & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If

            If prRec > 0 Then
                Dim dess1 As String = Format(CDbl(prRec), "00.00")
                StatusRes = Dfiscal.LineaDNF(Left("RECARGO " & dess1 & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If


            ' The exempt total and each tax base with its tax appear only when the base is
            ' positive; the three rates come from ModMain.Iva1 to Iva3.
            If be > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(be, "#,##0.00"), 17))
            End If
            If b1 > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("BI G (" & Format(ModMain.Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(b1, "#,##0.00"), 17))
                StatusRes = Dfiscal.LineaDNF(Left("IVA G (" & Format(ModMain.Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("BI G (" & Format(ModMain.Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(b2, "#,##0.00"), 17))
                StatusRes = Dfiscal.LineaDNF(Left("IVA G (" & Format(ModMain.Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("BI G (" & Format(ModMain.Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(b3, "#,##0.00"), 17))
                StatusRes = Dfiscal.LineaDNF(Left("IVA G (" & Format(ModMain.Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dim SOV As String = "800" ' FACTURA NORMAL   ' NOTA DE DEBITO = 830, NOTA DE CREDITO = 831
            StatusRes = Dfiscal.LineaDNF(SOV & Left("TOTAL " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & ModMain.Mone.ToString & Format(MontoTotalPropio, "#,##0.00"), 17))
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            'VUELVE Y DECLARA LOS PAGOS
            If Cond_pago = True Then
                ' Payment appears only as text: "VENTA CREDITO", or det_Pago in capitals, followed
                ' by mensajeNuevo.
                StatusRes = Dfiscal.LineaDNF("VENTA CREDITO")
            Else
                StatusRes = Dfiscal.LineaDNF(det_Pago.ToUpper)
            End If
            StatusRes = Dfiscal.LineaDNF(mensajeNuevo)
            StatusRes = Dfiscal.CerrarDNF()    ' cierra el documento
            Dim respuestaOpera As Boolean = False
            If StatusRes > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If
            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch err As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a raffle coupon from Detmon, a "|"-separated record: 0 invoice number, 1 amount, 2
    ''' customer, 3 ID, 4 address, 5 phone, 6 date and 7 printer serial (printed only when not
    ''' empty). Fewer than eight pieces raise an index error, which the catch handles by cancelling
    ''' and returning False. A Nothing Detmon prints nothing and yields False.
    ''' </summary>
    Friend Function QUO_CuponSorteoPRT(ByVal Detmon As String, isizes As Short) As Boolean
        Dim StatusRes As Int32
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        If Detmon = Nothing Then
        Else
            Try
                StatusRes = Dfiscal.AbrirDNF()
                HeaderDocsPrint(isizes)
                Dim ntz() As String = Split(Detmon, "|")
                StatusRes = Dfiscal.LineaDNF("   ")
                If StatusRes > 0 Then Return QUO_AbortarDNF()

                StatusRes = Dfiscal.LineaDNF("CUPON DE SORTEO")
                StatusRes = Dfiscal.LineaDNF(Left("CLIENTE: " & ntz(2), isizes))
                StatusRes = Dfiscal.LineaDNF(Left(IDpais.ToString & ": " & ntz(3), isizes))
                StatusRes = Dfiscal.LineaDNF(Left("Dirección: " & ntz(4), isizes))
                StatusRes = Dfiscal.LineaDNF(Left("Teléfono: " & ntz(5), isizes))
                StatusRes = Dfiscal.LineaDNF(Left("FACTURA: " & ntz(0) & " de Fecha: " & ntz(6), isizes))
                If ntz(7) <> "" Then Dfiscal.LineaDNF(Left("SERIAL IMPRESORA FISCAL: " & ntz(7), isizes))
                ' The amount goes through My_Formati with decTot decimals, after the currency
                ' symbol.
                StatusRes = Dfiscal.LineaDNF(Left("Monto de la Compra: " & Mone.ToString & " " & My_Formati(ntz(1), decTot, 1), isizes))
                StatusRes = Dfiscal.LineaDNF("     ")
                StatusRes = Dfiscal.CerrarDNF()

                Dim respuestaOpera As Boolean = False
                If StatusRes > 0 Then
                    QUO_GetReadStatus()
                    respuestaOpera = False
                Else
                    respuestaOpera = True
                End If

                QUO_CerrarPuerto()
                Return respuestaOpera
            Catch err As Exception
                MsgBox("Ocurrió un Error en documento", 16, "Error al imprimir")
                QUO_CancelTR()
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Prints an order as a non-fiscal document: company block, order number, customer ID and name,
    ''' ModMain.YoSoy after "EQUIPO: ", and the shift operator when set. Rows use the same layouts
    ''' and column-16 discount as QUO_CopiaFull, and each discounted row is followed by a line
    ''' naming its percentage. Totals and taxes are printed as received.
    ''' </summary>
    Friend Function QUO_Pedidos(npedido As String, Obji As Object, n2 As String, n3 As String, n4 As String, _
    n5 As String, n6 As String, prdes As Double, Tot_Desc As Double, _
    prRec As Double, Tot_Recargo As Double, SubTotal As Double, TotalDoc As Double, _
    b1 As Double, b2 As Double, b3 As Double, be As Double, i1 As Double, i2 As Double, i3 As Double, _
    isizes As Short) As Boolean
        Dim StatusRes As Int32, tasaDb As Double
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Dim DbT1 As DataGridView = Obji
        Try
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento 
            Dim Numerac As Int32
            Dim MontoT, mm3 As Double
            'Imprime la cabecera
            HeaderDocsPrint(isizes)
            'DETALLES DEL DOCUMENTO NO FISCAL
            StatusRes = Dfiscal.LineaDNF("PEDIDO #: " & npedido)
            If StatusRes > 0 Then Return QUO_AbortarDNF()
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            StatusRes = Dfiscal.LineaDNF(Left(IDpais.ToString & ": " & n2, isizes))
            StatusRes = Dfiscal.LineaDNF(Left("CLIENTE: " & n3, isizes))
            StatusRes = Dfiscal.LineaDNF("EQUIPO: " & ModMain.YoSoy)
            If OperadorDiariodeTurno <> Nothing Then
                StatusRes = Dfiscal.LineaDNF("OPERADOR DE CAJA: " & ModMain.OperadorDiariodeTurno)
            End If
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            ' Column header: "Descrip..." in 10 characters, and "Precio" right-aligned in the
            ' remaining isizes − 10.
            StatusRes = Dfiscal.LineaDNF(Left("Descrip...", 10) & Right(Space(isizes - 10) & "Precio", isizes - 10))
            Dim j As Int32
            For j = 0 To DbT1.Rows.Count() - 1  ' para documento no fiscal      
                Dim tipoDcto As String
                If (DbT1.Item(5, j).Value = DevTaxNameSTR(0)) Then
                    tipoDcto = "(E)"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(1)) Then
                    tipoDcto = ModMain.Iva1 & "%"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(2)) Then
                    tipoDcto = ModMain.Iva2 & "%"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(3)) Then
                    tipoDcto = ModMain.Iva3 & "%"
                ElseIf (DbT1.Item(5, j).Value = DevTaxNameSTR(4)) Then
                    ' Rows whose tax name matches none of DevTaxNameSTR entries 0–4 count as
                    ' exempt here.
                    tipoDcto = 0 & "%"
                Else
                    tipoDcto = "(E)"
                End If
                If IsNumeric(DbT1.Item(16, j).Value) Then tasaDb = DbT1.Item(16, j).Value Else tasaDb = 0
                mm3 = CDbl(DbT1.Item(3, j).Value) - CDbl(DbT1.Item(3, j).Value) * tasaDb / 100
                MontoT = mm3 * CDbl(DbT1.Item(0, j).Value)
                Dim produz As String = DbT1.Item(2, j).Value
                If Fis1 Then produz = DbT1.Item(1, j).Value.ToString & "-" & DbT1.Item(2, j).Value
                Dim renglon As String = produz ' no se ha sacado serial
                Dim tippp As String = "(G)"
                If tipoDcto = "(E)" Then tippp = "(E)"
                If CDbl(DbT1.Item(0, j).Value) <= 0 Then
                    StatusRes = Dfiscal.LineaDNF(Left(renglon, isizes)) ' por aqui no debe estar
                Else
                    'IMPORTACION DE RENGLONES CORREGIDOS 
                    If isizes > 77 Then
                        Dfiscal.LineaDNF(Right(Space(9) & My_Formati(CDbl(DbT1.Item(0, j).Value), 3, 0), 9) & " " & _
                                         (Left(renglon.ToUpper & Space(isizes - 44), isizes - 44)) & " " & tippp & " " & _
                                         Right(Space(14) & Format(mm3, "#,##0.00"), 14) & " " & Right(Space(14) & Format(MontoT, "#,##0.00"), 14))
                    Else
                        If CDbl(DbT1.Item(0, j).Value) = 1 Then
                            StatusRes = Dfiscal.LineaDNF(Left(renglon & Space(isizes), isizes - 22) & " " & tippp & " " & Right(Space(17) & _
                                 ModMain.Mone.ToString & Format(mm3, "#,##0.00"), 17))
                        Else
                            Dfiscal.LineaDNF(My_Formati(CDbl(DbT1.Item(0, j).Value), 3, 0) & " x " & ModMain.Mone.ToString & Format(mm3, "#,##0.00"))
                            StatusRes = Dfiscal.LineaDNF(Left(renglon & Space(isizes), isizes - 22) & " " & tippp & " " & _
                                          Right(Space(17) & ModMain.Mone.ToString & Format(MontoT, "#,##0.00"), 17))
                        End If
                    End If

                End If
                ' tasaDb is recomputed for every row, so this line appears only under rows that
                ' carry their own discount.
                If tasaDb > 0 Then
                    Dfiscal.LineaDNF("Descuento en Producto " & tasaDb & "% ")
                End If
            Next
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            StatusRes = Dfiscal.LineaDNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If prdes > 0 Then
                Dim dess1 As String = Format(CDbl(prdes), "00.00")
                StatusRes = Dfiscal.LineaDNF(Left("DESCUENTO " & dess1 & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If

            If prRec > 0 Then
                Dim dess1 As String = Format(CDbl(prRec), "00.00")
                StatusRes = Dfiscal.LineaDNF(Left("RECARGO " & dess1 & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If


            If be > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(be, "#,##0.00"), 17))
            End If
            If b1 > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("BI G (" & Format(ModMain.Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(b1, "#,##0.00"), 17))
                StatusRes = Dfiscal.LineaDNF(Left("IVA G (" & Format(ModMain.Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("BI G (" & Format(ModMain.Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(b2, "#,##0.00"), 17))
                StatusRes = Dfiscal.LineaDNF(Left("IVA G (" & Format(ModMain.Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                StatusRes = Dfiscal.LineaDNF(Left("BI G (" & Format(ModMain.Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(b3, "#,##0.00"), 17))
                StatusRes = Dfiscal.LineaDNF(Left("IVA G (" & Format(ModMain.Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            Dim SOV As String = "800" ' PRESUPUESTO
            StatusRes = Dfiscal.LineaDNF(SOV & Left("TOTAL " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & ModMain.Mone.ToString & Format(TotalDoc, "#,##0.00"), 17))
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))

            StatusRes = Dfiscal.CerrarDNF()    ' cierra el documento

            Dim respuestaOpera As Boolean = False
            If StatusRes > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If

            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch err As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints either a quote (PCS False) or an account detail (PCS True) as a non-fiscal document.
    ''' A quote shows each row's amount from column 4, then the subtotal, the "SERVICIO" surcharge,
    ''' an optional extra tax, base and tax, and the exempt total; the total line needs paper wider
    ''' than 78 columns. An account detail lists only quantities and descriptions and adds the long
    ''' notice text. Both end with signature lines and mensajePre.
    ''' </summary>
    Friend Function QUO_Preliminar(MesOx As String, Obji As Object, ByVal SubTotal As Double, b1 As Double, SubEx As Double, _
         i1a As Double, TTotal As Double, prRec As Double, Tot_Recargo As Double, TporOtrIva As Double, Tot_imp4 As Double, _
         FechaEmite As String, PCS As Boolean, isizes As Integer) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            Dim StatusRes As Integer
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento 
            'Imprime la cabecera
            HeaderDocsPrint(isizes)
            'DETALLES DEL DOCUMENTO NO FISCAL
            Dim DbT1 As DataGridView = Obji
            Dim strFormat, renglon As String
            Dim j As Integer = 0

            Dim mouse As New StringBuilder
            ' The first body line is the title. If it fails, the document is abandoned.
            If Not PCS Then
                StatusRes = Dfiscal.LineaDNF(Left("P R E S U P U E S T O", isizes))
            Else : StatusRes = Dfiscal.LineaDNF(Left("DETALLE DE CUENTA ", isizes))
            End If

            If StatusRes > 0 Then Return QUO_AbortarDNF()
            StatusRes = Dfiscal.LineaDNF(Left(MesOx, isizes))
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))

            For j = 0 To DbT1.Rows.Count - 1
                ' Zero-quantity rows print only their description.
                If CDbl(DbT1.Item(0, j).Value) <= 0 Then
                    StatusRes = Dfiscal.LineaDNF(Left(DbT1.Item(2, j).Value, isizes))
                Else
                    If Not PCS Then
                        StatusRes = Dfiscal.LineaDNF(Left(DbT1.Item(0, j).Value & " " & DbT1.Item(2, j).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(CDbl(DbT1.Item(4, j).Value), "#,##0.00"), 17))
                    Else
                        StatusRes = Dfiscal.LineaDNF(Left(DbT1.Item(0, j).Value & " " & DbT1.Item(2, j).Value, isizes))
                    End If
                End If
            Next j

            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            If Not PCS Then
                StatusRes = Dfiscal.LineaDNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(SubTotal, "#,##0.00"), 17))

                If prRec > 0 Then
                    Dim dess1 As String = Format(CDbl(prRec), "00.00")
                    StatusRes = Dfiscal.LineaDNF(Left("SERVICIO " & dess1 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
                End If

                ' The extra tax line needs ModMain.MyCodeCountry to be 170 and a positive
                ' Tot_imp4.
                If ModMain.MyCodeCountry = 170 Then
                    If Tot_imp4 > 0 Then
                        Dim otroimp As String = Format(CDbl(TporOtrIva), "00.00")
                        StatusRes = Dfiscal.LineaDNF(Left(" IM NAC CONS " & otroimp & " % " & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                    End If
                End If
                ' The base and tax lines are gated on SubTotal, not on b1.
                If SubTotal > 0 Then
                    StatusRes = Dfiscal.LineaDNF(Left("BI G (" & Format(ModMain.Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                        Right(Space(17) & ModMain.Mone.ToString & Format(b1, "#,##0.00"), 17))
                    StatusRes = Dfiscal.LineaDNF(Left("IVA G (" & Format(ModMain.Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                                    Right(Space(17) & ModMain.Mone.ToString & Format(i1a, "#,##0.00"), 17))
                End If
                If SubEx > 0 Then
                    StatusRes = Dfiscal.LineaDNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(SubEx, "#,##0.00"), 17))
                End If
                If isizes > 78 Then
                    StatusRes = Dfiscal.LineaDNF(Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & ModMain.Mone.ToString & Format(TTotal, "#,##0.00"), 17))
                    StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
                End If
            End If
            StatusRes = Dfiscal.LineaDNF(" No valido como factura ")
            ' Signature lines fill the full width: "Cliente " (8 characters) plus isizes − 8
            ' underscores, and IDpais, a space and the remaining underscores.
            StatusRes = Dfiscal.LineaDNF("Cliente " & StrDup(isizes - 8, "_"))
            StatusRes = Dfiscal.LineaDNF(IDpais.ToString & " " & StrDup(isizes - (IDpais.Length + 1), "_"))
            StatusRes = Dfiscal.LineaDNF("  ")

            If mensajePre.Length > 1 Then StatusRes = Dfiscal.LineaDNF(Left(mensajePre.ToString, isizes))
            If PCS Then
                ' The notice is cut into isizes-wide pieces: the first taken by Mid from 1, the
                ' rest from isizes + 1 in steps of isizes. At 42 columns the pieces start at 1,
                ' 43, 85 and so on, until the text ends.
                Dim parts As String = "En cumplimiento Art. 49 de la Providencia SENIAT 0071, publicada en G.O. 39795 de fecha 08/11/2011, está prohibido detallar los montos de consumo de cuenta en cualquier documento distinto a la Factura fiscal."
                Dim rsx As String = Mid(parts, 1, isizes)
                StatusRes = Dfiscal.LineaDNF(rsx)
                For short0 As Int16 = isizes + 1 To parts.Length Step isizes
                    rsx = Mid(parts, short0, isizes)
                    StatusRes = Dfiscal.LineaDNF(rsx)
                Next
            End If
            StatusRes = Dfiscal.LineaDNF("     ")
            StatusRes = Dfiscal.CerrarDNF()
            Dim respuestaOpera As Boolean = False
            If StatusRes > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If

            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch err As Exception
            MsgBox("Ocurrió un Error en documento", 16, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a delivery slip. detalles is "|"-separated, with the recipient at 0, the address at 2
    ''' and the dispatcher at 3, so at least four pieces are needed. Products come from grid columns
    ''' 0 and 2, and notes from columns 12–14. A Nothing detalles prints nothing and returns False.
    ''' </summary>
    Friend Function QUO_Delivery(detalles As String, Obji As Object, Totalapagar As Double, fechaemite As String, isizes As Integer) As Boolean
        Dim StatusRes As Int32
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        If detalles = Nothing Then
        Else
            Dim DbT1 As DataGridView = Obji
            Try
                StatusRes = Dfiscal.AbrirDNF() ' abre el documento 
                HeaderDocsPrint(isizes)
                Dim Deliverys() As String = Split(detalles, "|")
                StatusRes = Dfiscal.LineaDNF(Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
                If StatusRes > 0 Then Return QUO_AbortarDNF()
                StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
                StatusRes = Dfiscal.LineaDNF(Left(" Fecha: " & fechaemite, isizes))
                ' The time printed is the PC clock at print time, in 12-hour form with AM/PM, not
                ' the printer clock.
                StatusRes = Dfiscal.LineaDNF(Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))

                StatusRes = Dfiscal.LineaDNF(Left("Recibe: " & Deliverys(0), isizes))
                ' "Recibe: " takes 8 columns, so a longer name continues on a second line from
                ' character isizes − 7.
                If Deliverys(0).Length > isizes - 8 Then StatusRes = Dfiscal.LineaDNF(Mid(Deliverys(0), isizes - 8 + 1, isizes))
                ' despachar en 
                StatusRes = Dfiscal.LineaDNF(Left("Despachar en: " & Deliverys(2), isizes))
                ' The address continues on up to two more lines, because "Despachar en: " takes 14
                ' columns. The second line starts at character isizes − 13 and the third at 2 ×
                ' isizes − 13; anything further is dropped.
                If Deliverys(2).Length > isizes - 14 Then StatusRes = Dfiscal.LineaDNF(Mid(Deliverys(2), isizes - 14 + 1, isizes))
                If Deliverys(2).Length > (isizes - 14) + isizes Then StatusRes = Dfiscal.LineaDNF(Mid(Deliverys(2), (isizes - 14) + isizes + 1, isizes))
                StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
                StatusRes = Dfiscal.LineaDNF(Left("[- Productos Despachados en Pedido -]", isizes))
                StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
                Dim j As Int32
                For j = 0 To DbT1.Rows.Count - 1
                    ' Padding with isizes − 14 spaces before Left(…, isizes) keeps the line at
                    ' most isizes wide.
                    StatusRes = Dfiscal.LineaDNF(Left(DbT1.Item(0, j).Value & "-" & DbT1.Item(2, j).Value & Space(isizes - 14), isizes))
                    If DbT1.Item(12, j).Value <> "" Then
                        ' Each note column is expected as "key|text", and a "|" is appended before
                        ' splitting so index 1 always exists. "abc" becomes "abc|" → {"abc", ""}
                        ' and prints "*** " with nothing after it. The text is cut to 40
                        ' characters.
                        Dim tg12 = Split(DbT1.Item(12, j).Value & "|", "|")
                        StatusRes = Dfiscal.LineaDNF("*** " & Left(tg12(1), 40))
                    End If
                    If DbT1.Item(13, j).Value <> "" Then
                        Dim tg13 = Split(DbT1.Item(13, j).Value & "|", "|")
                        StatusRes = Dfiscal.LineaDNF("*** " & Left(tg13(1), 40))
                    End If
                    If DbT1.Item(14, j).Value <> "" Then
                        Dim tg14 = Split(DbT1.Item(14, j).Value & "|", "|")
                        StatusRes = Dfiscal.LineaDNF("*** " & Left(tg14(1), 40))
                    End If
                Next

                StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
                StatusRes = Dfiscal.LineaDNF(Left("Total Pedido " & ModMain.Mone.ToString & " " & CStr(Totalapagar), isizes))
                ' The delivery cost is left as a run of underscores to fill in by hand.
                StatusRes = Dfiscal.LineaDNF(Left("Costo del Despacho " & ModMain.Mone.ToString & StrDup(isizes - 24, "_"), isizes))
                ' The dispatcher name is printed in capitals.
                StatusRes = Dfiscal.LineaDNF(Left("Despachado por: " & Deliverys(3).ToUpper, isizes))
                StatusRes = Dfiscal.LineaDNF("     ")
                StatusRes = Dfiscal.CerrarDNF()

                Dim respuestaOpera As Boolean = False
                If StatusRes > 0 Then
                    QUO_GetReadStatus()
                    respuestaOpera = False
                Else
                    respuestaOpera = True
                End If

                QUO_CerrarPuerto()
                Return respuestaOpera
            Catch err As Exception
                MsgBox("Ocurrió un Error en documento", 16, "Error al imprimir")
                QUO_CancelTR()
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Prints a tip receipt: company block, title, date, the PC's current time, who receives it
    ''' (nmeson), the amount with the currency symbol, and the related document number. The amount
    ''' goes through CStr, so it shows the raw Double without fixed decimals.
    ''' </summary>
    Friend Function QUO_Propina(nmeson As String, Totalpropina As Double, fechaemite As String, ndoc As String, isizes As Integer) As Boolean
        Dim StatusRes As Int32
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try
            StatusRes = Dfiscal.AbrirDNF() ' abre el documento 
            HeaderDocsPrint(isizes)
            ' If the title line fails, the document is abandoned through QUO_AbortarDNF.
            StatusRes = Dfiscal.LineaDNF(Left(":: RECIBI PROPINA ::", isizes))
            If StatusRes > 0 Then Return QUO_AbortarDNF()
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            StatusRes = Dfiscal.LineaDNF(Left(" Fecha: " & fechaemite, isizes))
            StatusRes = Dfiscal.LineaDNF(Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            StatusRes = Dfiscal.LineaDNF(Left("Recibe: " & nmeson, isizes))
            StatusRes = Dfiscal.LineaDNF(StrDup(isizes, "-"))
            StatusRes = Dfiscal.LineaDNF(Left("Total Propina " & ModMain.Mone.ToString & " " & CStr(Totalpropina), isizes))
            StatusRes = Dfiscal.LineaDNF(Left("Por documento # " & ndoc, isizes))
            StatusRes = Dfiscal.LineaDNF("  ")
            StatusRes = Dfiscal.LineaDNF("     ")
            StatusRes = Dfiscal.CerrarDNF()
            Dim respuestaOpera As Boolean = False
            If StatusRes > 0 Then
                QUO_GetReadStatus()
                respuestaOpera = False
            Else
                respuestaOpera = True
            End If

            QUO_CerrarPuerto()
            Return respuestaOpera
        Catch err As Exception
            MsgBox("Ocurrió un Error en documento", 16, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function

End Class
