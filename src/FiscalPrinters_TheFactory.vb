' Drives a fiscal printer through the TfhkaNet library object Impr_thfka: it opens and closes the
' port, sends raw commands with one retry, reads printer data into shared fields, prints X, Z and
' audit reports, loads payment means and messages, and turns status codes into user messages.
' Nearly every operation follows BIO_Iniciopts, then the action, then BIO_Closeport, and the
' shared KeepPortFPOpen flag decides whether the port is really opened and closed each time. A
' failed raw command goes through BIO_GetReadStatus to BIO_StatusErroR, which shows a message and
' may itself reopen the port or print an X report. Results come back as Booleans, as the shared
' PFNerror flag and as shared StringBuilders and counters.
Imports TfhkaNet
Imports TfhkaNet.[IF]
Imports TfhkaNet.[IF].VE

Partial Public Class FiscalPrinters_TheFactory
    ''' <summary>
    ''' Added to the printer's daily sales total in BIO_LeerTotalventas before that sum is compared
    ''' with the allowed limit.
    ''' </summary>
    Private TotalWorkBs As Double
    Private IdBsFormat As String = "00000000.00"
    Private SItamPapel As Integer
    Private VlFlag21 As Integer
    Private VlFlag50 As Integer

    ''' <summary>
    ''' Returns the printer's reply text from SendCmdFel rather than a success flag, and waits
    ''' ntempMiliSec before closing so the printer can finish before the port may be released.
    ''' </summary>
    Friend Function SendCmdPFPasarela(cmdStr As String, Optional ntempMiliSec As Integer = 50) As String
        BIO_Iniciopts()
        Dim lacomando As String = Impr_thfka.SendCmdFel(cmdStr)
        Call System.Threading.Thread.Sleep(ntempMiliSec)
        BIO_Closeport()
        Return lacomando
    End Function

    ''' <summary>
    ''' Sends a raw command at most twice and returns whether the library accepted it; it assumes
    ''' the caller has already opened the port.
    ''' </summary>
    Private Function SendCmdToLast(ByVal cmdStr As String, Optional ntempMiliSec As Integer = 50) As Boolean
        Dim cRsp As Boolean = False
        Dim cont As Integer = 0
        Dim Veces As Byte = 0
        Do
            Veces = Veces + 1
            cRsp = Impr_thfka.SendCmd(cmdStr)
            ' cRsp is not re-read inside this loop, so it works as a fixed delay: one pause after
            ' a success and five pauses after a failure, 250 ms in all at the default 50 ms.
            Do
                Call System.Threading.Thread.Sleep(ntempMiliSec)
                cont = cont + 1
            Loop Until cRsp = True Or cont >= 5
            ' On failure the status is read (which may show a message box), and only the first
            ' failure leads to a resend, so a second failure gives False.
            If cont >= 5 And cRsp = False Then
                cont = 0
                BIO_GetReadStatus()
                If Veces = 1 Then
                    ' The label sits just before Loop, so this jump repeats the outer Do and sends
                    ' the command again.
                    GoTo reintento
                Else
                    cRsp = False
                    Exit Do
                End If
            End If
            Exit Do
reintento:
        Loop
        Return cRsp
    End Function
#Region "Formas Estandard de Iniciar Apuerto "
    ''' <summary>
    ''' Clears PFNerror, opens the configured port, and sets PFNerror only if two attempts both
    ''' fail.
    ''' </summary>
    Private Sub BIO_OpenPort()
        PFNerror = False
        Dim resultQ As Boolean
        Dim lComX As String = PFpuerto.ToString
        ' A port configured as "IP" is opened under the name COM9.
        If PFpuerto.ToString = "IP" Then
            lComX = "COM9"
        End If
        ' An already open port is closed first, so OpenFpCtrl always starts from a closed state.
        If Impr_thfka.StatusPort = True Then
            Impr_thfka.CloseFpCtrl()
        End If

        resultQ = Impr_thfka.OpenFpCtrl(lComX)
        If resultQ = False Then
            Impr_thfka.CloseFpCtrl()
            resultQ = Impr_thfka.OpenFpCtrl(lComX)
            If resultQ = False Then
                PFNerror = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while KeepPortFPOpen is True, which lets a session keep the port open across
    ''' many calls.
    ''' </summary>
    Friend Sub BIO_Closeport()
        If KeepPortFPOpen = False Then
            Impr_thfka.CloseFpCtrl()
        End If
    End Sub
    ''' <summary>
    ''' Clears KeepPortFPOpen for a moment so the close really happens, reopens the port, reads the
    ''' flags, then restores the saved flag.
    ''' </summary>
    Friend Sub BIO_IniciarPuertosInForze()
        'Cerrar Puerto
        Dim EstadoPuerto As Boolean = KeepPortFPOpen
        KeepPortFPOpen = False
        BIO_Closeport()
        BIO_OpenPort()
        BIO_LeerFlagsAll()
        KeepPortFPOpen = EstadoPuerto
    End Sub
    Friend Sub BIO_Iniciopts()
        If KeepPortFPOpen = False Then
            BIO_OpenPort()
        End If
    End Sub

#End Region

    Friend Function BIO_CheckPrinter() As Boolean
        BIO_Iniciopts()
        Dim salida As Boolean = Impr_thfka.CheckFPrinter
        BIO_Closeport()
        Return salida
    End Function
    Friend Function BIO_CheckDrawer() As Boolean
        BIO_Iniciopts()
        Dim salida As Boolean = Impr_thfka.CheckDrawer
        BIO_Closeport()
        Return salida
    End Function

    ''' <summary>
    ''' Needs the port to be already open; returns True when BIO_StatusErroR judges the error
    ''' blocking, after any message it shows.
    ''' </summary>
    Friend Function BIO_GetReadStatus() As Boolean
        Dim myStatusData As TfhkaNet.[IF].PrinterStatus = Impr_thfka.GetPrinterStatus()
        Call System.Threading.Thread.Sleep(20)
        Return BIO_StatusErroR(myStatusData.PrinterErrorCode)
    End Function
    Friend Function BIO_Enviar(ByVal loct As String) As Boolean
        BIO_Iniciopts()
        Dim cRsp As Boolean = SendCmdToLast(loct, 50)
        BIO_Closeport()
        If cRsp = True Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' opt selects the display command: 1 sends a, 2 sends PI with up to 50 characters, 3 sends b,
    ''' 4 sends both display lines; the second command goes out only when the first succeeded.
    ''' </summary>
    Friend Function BIO_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional ByVal opt As Integer = 4) As Boolean
        Dim cmd As String = ""
        Dim cmd2 As String = ""
        If opt = 1 Then
            cmd = "a"
        ElseIf opt = 2 Then
            cmd = "PI" & Left(linea1str, 50)
        ElseIf opt = 3 Then
            cmd = "b"
        ElseIf opt = 4 Then
            ' Padding and then cutting gives exactly 20 characters, so "TOTAL" becomes "cUTOTAL"
            ' followed by 15 spaces.
            cmd = "cU" & Left(linea1str & Space(20), 20)
            cmd2 = "cL" & Left(Linea2str & Space(20), 20)
        End If
        Dim cRsp As Boolean
        Try
            BIO_Iniciopts()
            cRsp = SendCmdToLast(cmd, 50)
            System.Threading.Thread.Sleep(50)
            If cRsp = True Then
                cRsp = SendCmdToLast(cmd2, 50)
            End If
            BIO_Closeport()
            Return cRsp
        Catch ex As Exception
            BIO_Closeport()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the printer date, time, machine number and tax id into shared builders, and sets the
    ''' next document number for hp22: 0 invoice, 1 credit note, any other value debit note.
    ''' </summary>
    Friend Sub BIO_func(ByVal hp22 As Short)
        BIO_Iniciopts()
        Try
            Dim dataS1 As TfhkaNet.[IF].VE.S1PrinterData = Impr_thfka.GetS1PrinterData()
            System.Threading.Thread.Sleep(50)
            Pfdate.Length = 0
            ' The date is cut from its string form, so its digit order follows the current
            ' culture; BIO_fechaPrinter compares it with the program date after removing
            ' separators.
            Pfdate.Append(Replace(Left(dataS1.CurrentPrinterDateTime.Date, 10), "/", ""))
            pftime.Length = 0
            pftime.Append(dataS1.CurrentPrinterDateTime.TimeOfDay)
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(dataS1.RegisteredMachineNumber)
            FraudeRif.Length = 0
            FraudeRif.Append(dataS1.RIF.ToUpper)
            If hp22 = 0 Then
                ' The next number is the printer's last number plus one, and NControlft takes the
                ' same value for the chosen document type.
                NFacturaGeneral = Val(dataS1.LastInvoiceNumber) + 1
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = Val(dataS1.LastCreditNoteNumber) + 1
                NControlft = NCreditoGeneral
            Else
                NDebitogeneral = Val(dataS1.LastDebitNoteNumber) + 1
                NControlft = NDebitogeneral
            End If
            ' lAZz holds the number of the next daily closure.
            lAZz = Val(dataS1.DailyClosureCounter) + 1
            BIO_Closeport()
        Catch ex As Exception
            BIO_Closeport()
            MsgBox("No hay comunicación con la impresora Fiscal", MsgBoxStyle.Critical, "Error de comunicación")
            ' PFNerror marks the failed read for callers, since this Sub returns nothing.
            PFNerror = True
        End Try
    End Sub
    Friend Function BIO_Secnumbers() As String
        Try
            BIO_Iniciopts()
            Dim dataS1 As TfhkaNet.[IF].VE.S1PrinterData = Impr_thfka.GetS1PrinterData()
            System.Threading.Thread.Sleep(50)
            ' Val drops leading zeros from the invoice number, while the credit note number is
            ' shown as the printer gives it.
            Dim intt As String = Val(dataS1.LastInvoiceNumber)
            Dim intt2 As String = dataS1.LastCreditNoteNumber
            Dim Memo = "Documento FCT: " & intt & ", Documento NCD: " & intt2
            BIO_Closeport()
            Return Memo
        Catch ex As Exception
            BIO_Closeport()
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Requires BIO_func to have filled Pfdate; returns True only when the printer date equals the
    ''' cash register date with slashes and dashes removed.
    ''' </summary>
    Friend Function BIO_fechaPrinter() As Boolean
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(Main.lblfecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' Rebuilds a slashed date from the digits, e.g. "12345678" gives "12/34/5678"; an empty
        ' Pfdate gives a result starting with "//".
        Dim MsjFecha = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)
        If Pfdate.ToString <> Hoyes.ToString Then
            ' A "//" start means no date was ever read, so it is reported as a lost connection
            ' rather than a date mismatch.
            If Left(MsjFecha, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación " & Pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & "Impresora fiscal: " & MsjFecha & vbCrLf & "Fecha de Programa: " & Main.lblfecaja.Text & vbCrLf & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha " & Pfdate.ToString)
            End If
            Return False
        End If
        Return True
    End Function

#Region "Formas Estandar Reportes Auditoria"
    ''' <summary>
    ''' With an empty cmdoRDEN the library prints the Z range itself; otherwise a raw command is
    ''' built from the closure numbers.
    ''' </summary>
    Public Function BIO_Report_NuZetaMF(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        BIO_Iniciopts()
        If cmdoRDEN = "" Then
            Try
                Impr_thfka.PrintZReport(CInt(Val(zeta1)), CInt(Val(zeta2)))
                BIO_Closeport()
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                BIO_Closeport()
                Return False
            End Try
        Else
            ' Each number becomes four digits after a 00 prefix, so zeta1 7 and zeta2 12 with
            ' prefix P give P000007000012.
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            Dim cRsp As Boolean
            Try
                Dim cmd = cmdoRDEN & "00" & zeta1 & "00" & zeta2
                cRsp = SendCmdToLast(cmd, 50)
                BIO_Closeport()
                If cRsp = True Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                ' The status is read before closing, while the port is still open.
                BIO_GetReadStatus()
                BIO_Closeport()
                Return False

            End Try
        End If
    End Function
    ''' <summary>
    ''' Same two paths as BIO_Report_NuZetaMF, but the range is given by dates.
    ''' </summary>
    Friend Function BIO_Report_FechasMF(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
        BIO_Iniciopts()

        If cmdoRDEN = "" Then
            Dim Dt1 As DateTime = EformatTime(lFEcHA1)
            Dim Dt2 As DateTime = EformatTime(lFEcHA2)
            Try
                Impr_thfka.PrintZReport(Dt1, Dt2)
                BIO_Closeport()
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                BIO_Closeport()
                Return False
            End Try
        Else
            ' Slashes go and the characters at positions 4 and 5 are removed, so "12/34/5678"
            ' becomes "123478"; this runs outside the Try, so an input shorter than six characters
            ' throws to the caller.
            lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
            lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
            lFEcHA1 = lFEcHA1.Remove(4, 2)
            lFEcHA2 = lFEcHA2.Remove(4, 2)
            Dim cRsp As Boolean
            Try
                Dim cmd = cmdoRDEN & lFEcHA1 & lFEcHA2
                cRsp = SendCmdToLast(cmd, 50)
                System.Threading.Thread.Sleep(50)
                BIO_Closeport()
                If cRsp = True Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                BIO_GetReadStatus()
                BIO_Closeport()
                Return False
            End Try
        End If

    End Function
#End Region
    ''' <summary>
    ''' Prints the daily Z report; after an error the function reaches its end without a Return and
    ''' so gives False.
    ''' </summary>
    Friend Function BIO_CierreZ() As Boolean
        Try
            BIO_Iniciopts()
            Impr_thfka.PrintZReport()
            System.Threading.Thread.Sleep(50)
            BIO_Closeport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            BIO_GetReadStatus()
            BIO_Closeport()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as BIO_CierreZ for the X report, giving False after an error.
    ''' </summary>
    Friend Function BIO_CierreX() As Boolean
        Try
            BIO_Iniciopts()
            Impr_thfka.PrintXReport()
            BIO_Closeport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", MsgBoxStyle.Critical, "Impresora Fiscal")
            BIO_GetReadStatus()
            BIO_Closeport()
        End Try
    End Function

    ''' <summary>
    ''' Returns True when today's sales plus TotalWorkBs reach the limit; it gives False when the
    ''' total is not numeric or the read fails, and it uses the port already opened by its caller.
    ''' </summary>
    Private Function BIO_LeerTotalventas() As Boolean
        Try
            Dim dataS1 As TfhkaNet.[IF].VE.S1PrinterData = Impr_thfka.GetS1PrinterData()
            System.Threading.Thread.Sleep(50)
            If IsNumeric(dataS1.TotalDailySales) Then
                Dim sales As Double = dataS1.TotalDailySales
                Dim TotalPosible As Double
                Dim obxj As New Fiscales
                ' The limit comes from Fiscales for the current invoice printer value in ImpFact.
                TotalPosible = obxj.GET_Restricci_Money(ImpFact.ToString, 0, 3)
                If sales + TotalWorkBs >= TotalPosible Then
                    'La venta Actual mas cualquier venta incompleta Superan el Limite
                    Return True
                End If
                Return False
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Turns the numeric error code into hex and returns True for errors that must stop the
    ''' operation; codes not listed return False without a message.
    ''' </summary>
    Friend Function BIO_StatusErroR(ByVal nError As String) As Boolean
        ' The code is matched in hex, so error 80 becomes "50" and error 112 becomes "70".
        Dim xError As String = Hex(nError)
        Select Case (xError)
            Case "0"
                'Todo esta Bien
                Return False
            Case "1"
                MsgBox("La impresora está mostrando advertencias sobre Papel", vbExclamation, "Poco papel")
                Return False
            Case "2"
                Return False
            Case "3"
                MsgBox("No hay papel en la impresora, Corriga Falla para continuar", vbExclamation, "Error de Papel")
                Return True
            Case "50"
                ' For this code the accumulated sales decide which of two messages is shown.
                If BIO_LeerTotalventas() = True Then
                    MsgBox("El monto Total del Item o la Venta supera el Total acumulado en la Memoria Fiscal, Es necesario Realizar un Reporte Zeta para vaciar los Totales Acumulados en Memoria", vbExclamation, "Valor Excedido")
                Else
                    MsgBox("Comando invalido o Valor de Total invalido" & vbCrLf & "Revise Comando o Totales Acumulados", vbExclamation, "Error de Comando o Valor Excedido")
                End If
                Return True
            Case "54"
                MsgBox("Tasa de Impuesto invalida", vbExclamation, "Error de Parametros")
                Return True
            Case "58"
                MsgBox("No hay Directivas asignadas", vbExclamation, "Error de Parametros")
                Return True
            Case "5C"
                MsgBox("Uno de los comandos recibidos no es valido", vbExclamation, "Error de Comando (5C)")
                Return True
            Case "60"
                MsgBox("Ha ocurrido un Error fiscal", vbExclamation, "Fiscal error")
                Return False
            Case "64"
                MsgBox("Existe un Error al comprobar la memoria fiscal", vbExclamation, "Error de memoria Fiscal (64)")
                Return True
            Case "6C"
                MsgBox("La memoria fiscal está llena, debe ponerse en contacto son servicio técnico", vbExclamation, "Memoria Fiscal llena (6C)")
                Return True
            Case "70"
                MsgBox("¡El Buffer de la impresora esta lleno! ", vbExclamation, "Buffer lleno (70)")
                ' After a full buffer an X report is printed, and since that report may close the
                ' port, it is opened again here.
                BIO_CierreX()
                BIO_Iniciopts()
                Return True
            Case "80"
                MsgBox("Posibles Fallas" & vbCrLf & "1. Comando Invalido" & vbCrLf & "2. Error de Comunicación", vbExclamation, "No hay respuesta Error(80)")
                ' Closes and reopens the port to reset the link; BIO_OpenPort also closes a port
                ' that is still open.
                BIO_Closeport()
                BIO_OpenPort()
                Return True
            Case "89"
                MsgBox("¡Impresora Apagada, o Cable de Datos desconectado!" & vbCrLf & "Apague y prenda el equipo, Verifique conexiones de Datos", vbExclamation, "No hay respuesta del Equipo")
                Return True
            Case "90"
                MsgBox("¡Error en LRC (Desconocido)!Apague la impresora y enciendala nuevamente", vbExclamation, "No hay respuesta (90)")
                Return True
            Case "91"
                MsgBox("¡Error en la Libreria!", vbExclamation, "lerror # 91")
                Return True
            Case "99"
                MsgBox("¡Error en archivo de comando!", vbExclamation, "lerror # 99")
                Return True
        End Select
    End Function

    ''' <summary>
    ''' A zero argument returns False without touching the port; any other value sends the
    ''' single-character command "0".
    ''' </summary>
    Public Function BIO_GavetaOpenIt(Optional elcmd As Single = 0) As Boolean
        If elcmd = 0 Then
            Return False
        End If
        Dim cmdThe As String = 0
        BIO_Iniciopts()
        Dim cRsp As Boolean = SendCmdToLast(cmdThe, 50)
        System.Threading.Thread.Sleep(50)
        BIO_Closeport()
        Return cRsp
    End Function
    ''' <summary>
    ''' Loads payment means slots PE01 to PE13 and PE20 from category names; slots 5, 11 and 20
    ''' share category 10, and slots 4 and 10 share category 4.
    ''' </summary>
    Public Function BIO_AsignarMediosDePago() As Boolean
        Dim calix As New Prod_listados
        BIO_Iniciopts()
        Dim cRsp As Boolean = SendCmdToLast("PE01" & calix.DevCategoriaMedioPagoSTR(1), 50)
        ' Only the first slot's result is checked, so once it succeeds the function returns True
        ' whatever happens to the rest.
        If cRsp = False Then
            BIO_Closeport()
            Return False
        End If
        SendCmdToLast("PE02" & calix.DevCategoriaMedioPagoSTR(2), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE03" & calix.DevCategoriaMedioPagoSTR(3), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE04" & calix.DevCategoriaMedioPagoSTR(4), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE05" & calix.DevCategoriaMedioPagoSTR(10), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE06" & calix.DevCategoriaMedioPagoSTR(6), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE07" & calix.DevCategoriaMedioPagoSTR(5), 50)
        System.Threading.Thread.Sleep(50)

        SendCmdToLast("PE08" & calix.DevCategoriaMedioPagoSTR(7), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE09" & calix.DevCategoriaMedioPagoSTR(0), 50)
        ' A longer 200 ms pause follows slot 9 before the next command is sent.
        System.Threading.Thread.Sleep(200)
        SendCmdToLast("PE10" & calix.DevCategoriaMedioPagoSTR(4), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE11" & calix.DevCategoriaMedioPagoSTR(10), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE12" & calix.DevCategoriaMedioPagoSTR(9), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE13" & calix.DevCategoriaMedioPagoSTR(8), 50)
        System.Threading.Thread.Sleep(50)
        SendCmdToLast("PE20" & calix.DevCategoriaMedioPagoSTR(10), 50)
        BIO_Closeport()
        Return True
    End Function
    Public Function BIO_AsignarMensaje(ByVal elMensajel As String) As Boolean
        BIO_Iniciopts()
        ' asignar mensaje 40 caracteres pagina 19
        Dim cRsp As Boolean = SendCmdToLast("PH92" & Left(elMensajel, 40), 50)
        System.Threading.Thread.Sleep(50)
        If cRsp = True Then
            ' Text is split into two 40-character lines, so a 55-character message sends 40 with
            ' PH92 and 15 with PH93; anything past 80 characters is dropped, and the PH93 result
            ' does not change the return value.
            If elMensajel.Length > 40 Then
                cRsp = SendCmdToLast("PH93" & Mid(elMensajel, 41, 40), 50)
            End If
            BIO_Closeport()
            Return True
        Else
            BIO_Closeport()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Sends command 7 on a port that must already be open, then closes it, and clears PFNerror
    ''' only when the command was accepted.
    ''' </summary>
    Friend Sub BIO_CancelTR()
        Dim corrmd As String = "7"
        Dim cRsp As Boolean = SendCmdToLast(corrmd, 50)
        System.Threading.Thread.Sleep(50)
        BIO_Closeport()
        If cRsp Then
            PFNerror = False
        End If
    End Sub
    Friend Function BIO_RepMemAuditoriaNro(ByVal desde As String, ByVal hasta As String, ByVal tipa As String) As Boolean
        BIO_Iniciopts()
        ' A reversed range is refused before any command is sent.
        If Val(desde) > Val(hasta) Then
            BIO_Closeport()
            Return False
        End If
        ' Both bounds are padded to seven digits, so tipa T with 15 to 120 sends RT00000150000120.
        Dim cRsp As Boolean = SendCmdToLast("R" & tipa & Format(Val(desde), "0000000") & Format(Val(hasta), "0000000"), 50)
        System.Threading.Thread.Sleep(50)
        BIO_Closeport()
        Return cRsp
    End Function
    Friend Function BIO_RepMemAuditoriaFecha(ByVal lfecha1 As String, ByVal lfecha2 As String, ByVal tipa As String) As Boolean
        BIO_Iniciopts()
        Dim lf1 As DateTime = EformatTime(lfecha1)
        Dim lf2 As DateTime = EformatTime(lfecha2)
        ' The dates are shortened to six characters the same way as in BIO_Report_FechasMF, before
        ' the R command is built with tipa.
        lfecha1 = Trim(Replace(lfecha1, "/", ""))
        lfecha2 = Trim(Replace(lfecha2, "/", ""))
        lfecha1 = lfecha1.Remove(4, 2)
        lfecha2 = lfecha2.Remove(4, 2)
        Dim cRsp As Boolean = SendCmdToLast("R" & tipa & lfecha1 & lfecha2, 50)
        System.Threading.Thread.Sleep(50)
        BIO_Closeport()
        Return cRsp
    End Function

End Class
