' Sends configuration and payment commands to a fiscal printer through SendCmdToLast and the
' Impr_thfka object from the TfhkaNet library: tax rates, date and time, header and footer lines,
' payment amounts, payment detail lines and a cheque printed in the slip. The configuration and
' cheque methods open the port with BIO_Iniciopts, send their commands with short pauses and close
' it with BIO_Closeport on each return path. The payment methods and the flag reader send without
' opening or closing the port themselves. BIO_LeerFlagsAll copies the printer's system flags into
' shared fields (SIcodigobarra, SItipCodBar, SItamPapel, VlFlag21, VlFlag50), and BIO_CodigoBarra
' reads SItipCodBar, so barcode data follows the last flags read.
Imports System.Threading.Thread
Imports System.Threading

Imports TfhkaNet.IF.VE
Imports merchant
Imports System.Web.Script.Serialization
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography


Partial Public Class FiscalPrinters_TheFactory

#Region "Metodos Nuevos BIO 19/08/2016 "
    ''' <summary>
    ''' Sends all three rates in one command and returns True only when SendCmdToLast reports
    ''' success; the port is opened before the command and closed after it in either case.
    ''' </summary>
    Friend Function BIO_CambiarTasasIva(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        ' Each rate is formatted to five characters and the decimal separator is removed. Where the decimal
        ' separator is a comma, 16 becomes "16,00" and then "1600". A rate of 100 or more gives an
        ' extra digit and shifts the fields after it.
        Dim ti1 As String = Replace(Replace(Format(t1, "00.00"), ",", ""), ".", "")
        Dim ti2 As String = Replace(Replace(Format(t2, "00.00"), ",", ""), ".", "")
        Dim ti3 As String = Replace(Replace(Format(t3, "00.00"), ",", ""), ".", "")
        Dim bol As Boolean
        BIO_Iniciopts()
        ' Each formatted rate is preceded by a literal 0, so rates 16, 8 and 0 give "PT0" & "1600"
        ' & "0" & "0800" & "0" & "0000", that is "PT01600008000000".
        bol = SendCmdToLast("PT" & 0 & ti1 & 0 & ti2 & 0 & ti3, 50)
        System.Threading.Thread.Sleep(50)
        BIO_Closeport()

        If bol Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Converts both inputs to digit-only forms and sends the date command before the time command;
    ''' when the date is refused it returns False without sending the time.
    ''' </summary>
    Friend Function BIO_CambiarFechaHora(cfecha As String, chora As String) As Boolean
        'IMPRE ELECTRONICA
        'PTHKA 80
        Dim bol As Boolean
        cfecha = Replace(cfecha, "/", "")
        ' With a dd/mm/yyyy input the slashes go first, leaving eight digits, and keeping the
        ' first four plus the last two drops the century digits, giving ddmmyy.
        cfecha = Left(cfecha, 4) & Right(cfecha, 2)
        chora = Replace(chora, ":", "")
        ' An hh:mm:ss input loses its colons and is cut to six digits, so anything after the
        ' seconds is dropped.
        chora = Left(chora, 6)
        BIO_Iniciopts()
        bol = SendCmdToLast("PG" & cfecha, 50)
        System.Threading.Thread.Sleep(50)
        If bol Then
            ' Only the time command's result decides the return value here, since the date was
            ' already accepted.
            bol = SendCmdToLast("PF" & chora, 50)
            BIO_Closeport()
            Return bol
        Else
            BIO_Closeport()
            Return False

        End If

    End Function

    ''' <summary>
    ''' Writes eight header lines, each cut to 40 characters, as commands PH01 to PH08; only the
    ''' first line's result decides whether the other seven are sent.
    ''' </summary>
    Friend Function BIO_CambiarEncabezados(t1 As String, t2 As String, t3 As String, t4 As String,
                                           t5 As String, t6 As String, t7 As String, t8 As String) As Boolean
        'CONSULTA 25/04/2016
        Dim bols As Boolean

        BIO_Iniciopts()
        '//Escribir Encabezados
        bols = SendCmdToLast("PH01" & Left(t1, 40), 50)
        System.Threading.Thread.Sleep(50)
        If bols Then
            bols = SendCmdToLast("PH02" & Left(t2, 40), 50)
            ' And, unlike AndAlso, evaluates both sides, so every remaining line is still sent
            ' after one fails, and the result is False if any of lines two to eight failed.
            bols = bols And SendCmdToLast("PH03" & Left(t3, 40), 50)
            bols = bols And SendCmdToLast("PH04" & Left(t4, 40), 50)
            bols = bols And SendCmdToLast("PH05" & Left(t5, 40), 50)
            bols = bols And SendCmdToLast("PH06" & Left(t6, 40), 50)
            bols = bols And SendCmdToLast("PH07" & Left(t7, 40), 50)
            bols = bols And SendCmdToLast("PH08" & Left(t8, 40), 50)
            BIO_Closeport()
            Return bols
        Else
            BIO_Closeport()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Follows the header method's pattern, sending footer lines as PH91 to PH98, each cut to 40
    ''' characters and followed by a 50 ms pause.
    ''' </summary>
    Friend Function BIO_CambiarPiedePagina(t1 As String, t2 As String, t3 As String, t4 As String,
                                           t5 As String, t6 As String, t7 As String, t8 As String) As Boolean
        'CONSULTA 25/04/2016
        Dim bols As Boolean
        BIO_Iniciopts()
        bols = SendCmdToLast("PH91" & Left(t1, 40), 50)
        System.Threading.Thread.Sleep(50)
        If bols Then
            ' The second line's result starts the running And chain, so a failure on any of lines
            ' two to eight ends in False while all eight lines are still attempted.
            bols = SendCmdToLast("PH92" & Left(t2, 40), 50)
            System.Threading.Thread.Sleep(50)
            bols = bols And SendCmdToLast("PH93" & Left(t3, 40), 50)
            System.Threading.Thread.Sleep(50)
            bols = bols And SendCmdToLast("PH94" & Left(t4, 40), 50)
            System.Threading.Thread.Sleep(50)
            bols = bols And SendCmdToLast("PH95" & Left(t5, 40), 50)
            System.Threading.Thread.Sleep(50)
            bols = bols And SendCmdToLast("PH96" & Left(t6, 40), 50)
            System.Threading.Thread.Sleep(50)
            bols = bols And SendCmdToLast("PH97" & Left(t7, 40), 50)
            System.Threading.Thread.Sleep(50)
            bols = bols And SendCmdToLast("PH98" & Left(t8, 40), 50)
            BIO_Closeport()
            Return bols
        Else
            BIO_Closeport()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds a barcode command from cmd and the data without contacting the printer, shaped by
    ''' SItipCodBar: types 1 to 3 keep at most 20 characters of the data and types 4 and 5 keep at
    ''' most 120, while shorter data passes unchanged.
    ''' </summary>
    Public Function BIO_CodigoBarra(inuma As String, cmd As String) As String
        ' Starts empty, so an SItipCodBar value outside 0 to 5 returns an empty string rather than
        ' cmd alone.
        Dim cmdCodBar As String = ""
        'codigo de barras
        If SItipCodBar = 0 Then
            '//Tipo EAN13
            If IsNumeric(inuma) Then
                ' Val reads the number and the twelve-zero format pads on the left, so "123"
                ' becomes "000000000123"; a value with more than 12 digits keeps only its first
                ' 12.
                cmdCodBar = cmd & Left(Format(Val(inuma), "000000000000"), 12)
            Else
                ' Non-numeric data for this type yields an empty string, which the caller receives
                ' instead of a command.
                cmdCodBar = ""
            End If
        ElseIf SItipCodBar = 1 Then
            '//Tipo  UPC - A
            cmdCodBar = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            '//Tipo Code 128
            cmdCodBar = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            '//Tipo ITF
            cmdCodBar = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            '//Tipo PDF5 QR
            cmdCodBar = cmd & Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            '//Tipo QRCODE
            cmdCodBar = cmd & Left(inuma, 120)
        End If
        Return cmdCodBar
    End Function

    ''' <summary>
    ''' Reads the printer's flag array once through GetS3PrinterData and maps it onto the shared
    ''' fields; any exception, such as a flag array shorter than the indexes used, returns False and
    ''' leaves fields already assigned with their new values.
    ''' </summary>
    Public Function BIO_LeerFlagsAll() As Boolean
        Try
            Dim Indic As TfhkaNet.IF.VE.S3PrinterData
            Dim taFLAGS() As Integer
            Indic = Impr_thfka.GetS3PrinterData
            System.Threading.Thread.Sleep(50)
            taFLAGS = Indic.AllSystemFlags
            ' Reset first, so a model string matching none of the branches below leaves barcodes
            ' off and SItipCodBar at whatever it held before; the two flag fields just below are
            ' filled for every model.
            SIcodigobarra = False
            '//FLAG 21 Existe Cajon de Dinero
            VlFlag21 = CType(Val(taFLAGS(21)), Integer)
            '//FLAG 50 Existe Sensor de Tapa OK
            VlFlag50 = CType(Val(taFLAGS(50)), Integer)
            ' The model is chosen by exact text comparison of ImpFact.ToString, so any change in
            ' the spelling or spacing of a model name falls through every branch.
            If ImpFact.ToString = "Impresora Fiscal OKI" Then
                ' For this model flag 44 sets SItamPapel to 0 or 1; any other value leaves
                ' SItamPapel unchanged, and barcodes stay off.
                If taFLAGS(44) = 0 Then
                    SItamPapel = 0
                ElseIf taFLAGS(44) = 1 Then

                    SItamPapel = 1
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom Tally 1125" Or ImpFact.ToString = "Impresora Fiscal Dascom Tally 1125_OLD" Then
                SIcodigobarra = True
                ' Flag 43 becomes the barcode type index that BIO_CodigoBarra reads; values 0, 1
                ' and 3 map to themselves.
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                ElseIf taFLAGS(43) = 3 Then
                    SItipCodBar = 3

                Else
                    ' The Else covers 2 and every value not listed, so a flag 43 of 4 or 5 on this
                    ' model yields type 2.
                    SItipCodBar = 2

                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom DT230" Then
                SIcodigobarra = True
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                ElseIf taFLAGS(43) = 3 Then
                    SItipCodBar = 3
                ElseIf taFLAGS(43) = 4 Then
                    ' This model also maps 4 and 5 directly, the two types for which
                    ' BIO_CodigoBarra keeps up to 120 characters.
                    SItipCodBar = 4
                ElseIf taFLAGS(43) = 5 Then
                    SItipCodBar = 5
                Else
                    SItipCodBar = 2

                End If

            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-350" Then
                SIcodigobarra = True
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                Else
                    ' This model, like the last two branches, maps only 0 and 1 directly; 3, 4 and
                    ' 5 all become type 2.
                    SItipCodBar = 2

                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-812" Then
                SIcodigobarra = True
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                ElseIf taFLAGS(43) = 3 Then
                    SItipCodBar = 3
                ElseIf taFLAGS(43) = 4 Then
                    SItipCodBar = 4
                ElseIf taFLAGS(43) = 5 Then
                    SItipCodBar = 5

                Else
                    SItipCodBar = 2

                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 112" Then
                SIcodigobarra = True
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                ElseIf taFLAGS(43) = 3 Then
                    SItipCodBar = 3
                ElseIf taFLAGS(43) = 4 Then
                    SItipCodBar = 4
                Else
                    ' This model maps 4 but not 5, so a flag 43 of 5 gives type 2.
                    SItipCodBar = 2

                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 80" Then
                SIcodigobarra = True
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                ElseIf taFLAGS(43) = 3 Then
                    SItipCodBar = 3
                ElseIf taFLAGS(43) = 4 Then
                    SItipCodBar = 4
                ElseIf taFLAGS(43) = 5 Then
                    SItipCodBar = 5
                Else
                    SItipCodBar = 2

                End If

            ElseIf ImpFact.ToString = "Impresora Fiscal STAR HSP7000" Then
                '//codigo de Barra
                SIcodigobarra = True
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                Else
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Custom Kube" Then
                SIcodigobarra = True
                If taFLAGS(43) = 0 Then
                    SItipCodBar = 0
                ElseIf taFLAGS(43) = 1 Then
                    SItipCodBar = 1
                Else
                    SItipCodBar = 2
                End If
            End If
            '//FLAGS
            Return True
        Catch ec As Exception
            Return False
        End Try

    End Function


#End Region

#Region "Metodos Privados"

    ''' <summary>
    ''' Reports payments to the printer in one of two ways: a single payment-category command with
    ''' no amount, or a series of amount commands for the slots of MontosPagados followed by any
    ''' remainder the printer still reports.
    ''' </summary>
    Private Function BIO_MediosdePagos(MedioP As String, MontosPagados() As Double, MontosPagadosDet() As String,
                                       Mipago As Double, MontoPagado As Double, ByVal ElIGTF As Double) As Boolean
        Dim bols As Boolean
        Dim cin As String
        Dim laplataforma As Integer = 0
        Dim cmd As String
        Dim ClsListados As New Prod_listados
        ' Imas selects the path: 1 sends per-slot amounts, 0 sends one category command.
        Dim Imas As Byte = 1

        Dim IdFormatPayfor As String = DevFormatePayforFlag() ' 08/12/2016 centimos para los pagos

        ' Category 11 always takes the amount path; any other category takes the single-command
        ' path only when Mipago does not exceed MontoPagado and there is no IGTF, so Mipago 120
        ' against MontoPagado 100 forces the amount path.
        If MedioP <> ClsListados.DevCategoriaMedioPagoSTR(11) Then
            Imas = 0
            If Mipago > MontoPagado Then
                Imas = 1
            End If
            If ElIGTF > 0 Then
                Imas = 1
            End If

        End If

        If Imas = 0 Then
            'bNC - Notas de Crédito, $Divisa, Debito, Efectivo Bsf y Dólares
            Select Case MedioP
                Case ClsListados.DevCategoriaMedioPagoSTR(0) 'Notas de Credito
                    cmd = "109"
                Case ClsListados.DevCategoriaMedioPagoSTR(1) ' Efectivo Bss
                    cmd = "101"
                Case ClsListados.DevCategoriaMedioPagoSTR(2) '"Effectivo Dólares"
                    cmd = "102"
                Case ClsListados.DevCategoriaMedioPagoSTR(3) '"Effectivo 3"
                    cmd = "103"
                Case ClsListados.DevCategoriaMedioPagoSTR(4) '"Tarjeta de Credito"
                    cmd = "104"
                Case ClsListados.DevCategoriaMedioPagoSTR(5) '	"Tarjeta de Debito"
                    cmd = "107"
                Case ClsListados.DevCategoriaMedioPagoSTR(6) '"Tarjeta de Alimentacion"
                    cmd = "106"
                Case ClsListados.DevCategoriaMedioPagoSTR(7) '"Tarjeta de Crediaranca"
                    cmd = "108"
                Case ClsListados.DevCategoriaMedioPagoSTR(8) '	"Tarjeta de Remesas"
                    cmd = "113"
                Case ClsListados.DevCategoriaMedioPagoSTR(9) '"Cheque de Gerencia"
                    cmd = "112"
                Case ClsListados.DevCategoriaMedioPagoSTR(10) '"Cheque 1"
                    cmd = "105"
                Case ClsListados.DevCategoriaMedioPagoSTR(10) '	"Cheque 2"
                    cmd = "111"
                Case Else 'Divisas supuestamente
                    cmd = "104"
            End Select
            ' The single command carries no amount, and its result is the return value on this
            ' path.
            bols = SendCmdToLast(cmd, 50)
            System.Threading.Thread.Sleep(50)
            laplataforma = 0
            ' The loop only pauses and does not resend: bols does not change inside it, so it ends
            ' after one 50 ms tick on success or after 50 ticks, about 2.5 seconds, on failure.
            Do
                System.Threading.Thread.Sleep(50)
                laplataforma = laplataforma + 1
            Loop Until bols = True Or laplataforma = 50
            Return bols
        Else
            Dim losPagosT0 As Double = 0
            Dim ics As Integer
            ' The slots are summed so that any shortfall against MontoPagado can be placed in slot
            ' 3.
            For ics = 0 To UBound(MontosPagados)
                If IsNumeric(MontosPagados(ics)) Then
                    losPagosT0 = losPagosT0 + MontosPagados(ics)
                End If
            Next
            If losPagosT0 < MontoPagado Then
                Dim differencia As Double = MontoPagado - losPagosT0
                ' The shortfall goes into slot 3, which is sent with command 204; slots summing 90
                ' with MontoPagado 100 add 10 there, and the caller's array sees the change since
                ' array elements are shared by reference.
                MontosPagados(3) += differencia
            End If
            Dim ContadorenviosCmdPagos As Integer = 0
            ' These count attempts and failed sends, and sumaIntentosPagos totals the amounts of
            ' the failed sends.
            Dim ContadorenviosCmdPagos_Inten As Integer = 0
            '//Tomo el Total de lo Pagado
            Dim sumaIntentosPagos As Double = 0
            '//OBLIGATORIO ENVIAR PRIMERO EL IGTF
            If ElIGTF > 0 Then
                ' Amounts are formatted with the pattern from DevFormatePayforFlag and stripped of
                ' both separators; with a pattern of "0.00", 12.5 becomes "1250" and the command
                ' "2201250". The IGTF amount is sent before any payment slot.
                cin = "220" & Replace(Replace(Format(ElIGTF, IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += ElIGTF
                End If
            End If
            '//Efectivo en moneda 1
            If MontosPagados(0) > 0 Then
                ' Slots go out in a fixed order, 0 to 7, then 9, 10 and 11, each only when
                ' positive and each with its own command number.
                cin = "201" & Replace(Replace(Format(MontosPagados(0), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(0)
                End If
            End If
            '//Efectivo en moneda 2
            If MontosPagados(1) > 0 Then
                cin = "202" & Replace(Replace(Format(MontosPagados(1), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(1)
                End If
            End If
            '//Efectivo en moneda 3
            If MontosPagados(2) > 0 Then
                cin = "203" & Replace(Replace(Format(MontosPagados(2), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(2)
                End If
            End If
            '//Cheques
            If MontosPagados(3) > 0 Then
                ' This amount includes any shortfall added to slot 3 above.
                Dim lecheque As Double = MontosPagados(3)
                cin = "204" & Replace(Replace(Format(MontosPagados(3), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += lecheque
                End If
            End If

            '   //Débito
            If MontosPagados(4) > 0 Then
                Dim ImpSeExta As Double = MontosPagados(4)
                ' When IGTF is present it is taken off this slot before sending, through
                ' My_Formati with decTot, so 100 with IGTF 3 sends 97, and a result of zero or
                ' less sends nothing for the slot.
                If ElIGTF > 0 Then
                    ImpSeExta = My_Formati(MontosPagados(4) - ElIGTF, decTot, 0)
                End If

                If ImpSeExta > 0 Then
                    cin = "205" & Replace(Replace(Format(ImpSeExta, IdFormatPayfor), ",", ""), ".", "")
                    bols = SendCmdToLast(cin, 50)
                    '//36
                    Dim instenA As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(50)
                        instenA = instenA + 1
                    Loop Until bols = True Or instenA = 50
                    ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                    If bols = False Then
                        ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                        sumaIntentosPagos += ImpSeExta
                    End If
                End If
            End If
            '//ORDEN CORRECTO 
            '//Tarjeta de Credito
            '      //Tarjeta de Alimentacion 6
            If MontosPagados(5) > 0 Then
                cin = "212" & Replace(Replace(Format(MontosPagados(5), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(5)
                End If
            End If
            '//Tarjeta de Debito
            If MontosPagados(6) > 0 Then
                cin = "207" & Replace(Replace(Format(MontosPagados(6), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(6)
                End If
            End If
            '//Tarjeta de credifranquicias
            If MontosPagados(7) > 0 Then
                cin = "208" & Replace(Replace(Format(MontosPagados(7), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(7)
                End If
            End If
            '//Tarjeta de Remesas 
            If MontosPagados(9) > 0 Then
                cin = "213" & Replace(Replace(Format(MontosPagados(9), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(9)
                End If
            End If
            '//cheque de Gerencia
            If MontosPagados(10) > 0 Then
                Dim ImpSeExta As Double = MontosPagados(10)
                ' Slot 10 gets the same IGTF deduction as slot 4, applied on its own, so when both
                ' slots are positive the IGTF is taken off each.
                If ElIGTF > 0 Then
                    ImpSeExta = My_Formati(MontosPagados(10) - ElIGTF, decTot, 0)
                End If
                If ImpSeExta > 0 Then
                    cin = "211" & Replace(Replace(Format(ImpSeExta, IdFormatPayfor), ",", ""), ".", "")
                    bols = SendCmdToLast(cin, 50)
                    '//36
                    Dim instenA As Integer = 0
                    Do
                        System.Threading.Thread.Sleep(50)
                        instenA = instenA + 1
                    Loop Until bols = True Or instenA = 50
                    ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                    If bols = False Then
                        ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                        sumaIntentosPagos += ImpSeExta
                    End If
                End If
            End If
            '//Punto de Venta (Entidades)
            If MontosPagados(11) > 0 Then
                cin = "206" & Replace(Replace(Format(MontosPagados(11), IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ContadorenviosCmdPagos_Inten = ContadorenviosCmdPagos_Inten + 1
                If bols = False Then
                    ContadorenviosCmdPagos = ContadorenviosCmdPagos + 1
                    sumaIntentosPagos += MontosPagados(11)
                End If
            End If
            '///////////////DEMORAS
            '//TraeRestante Bss
            Dim TraeRestante As Double = BIO_ReadStatusS2Invoice(0)
            ' BIO_ReadStatusS2Invoice(0) gives the amount the printer still reports as owed; a
            ' positive remainder is sent as another 204 payment.
            If TraeRestante > 0 Then
                cin = "204" & Replace(Replace(Format(TraeRestante, IdFormatPayfor), ",", ""), ".", "")
                bols = SendCmdToLast(cin, 50)
                '//36
                Dim instenA As Integer = 0
                Do
                    System.Threading.Thread.Sleep(50)
                    instenA = instenA + 1
                Loop Until bols = True Or instenA = 50
                ' On the amount path only this final send decides the result; earlier failed sends
                ' do not change it, and with no remainder the method returns True.
                Return bols
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Sends each non-empty detail string as a numbered extra line made of "i", a two-digit number
    ''' continuing after dondevoyenI, and up to 48 characters of the detail.
    ''' </summary>
    Private Sub BIO_ExtraDatosdePagos(MontosPagadosDet() As String, dondevoyenI As Integer)

        Dim cin As String
        Dim bols As Boolean
        Dim IdFormatPayfor As String = DevFormatePayforFlag() ' 08/12/2016 centimos para los pagos
        Dim ClsListados As New Prod_listados
        '//Extra Descripcion de los Pagos
        Dim ics2 As Integer = 0
        For ics2 = 0 To UBound(MontosPagadosDet)
            Dim DetallePaylol As String = MontosPagadosDet(ics2)
            If DetallePaylol <> "" Then
                ' Empty entries are skipped without using a number, so with dondevoyenI 3 and
                ' details {"", "card"} the only line sent is "i04card"; dondevoyenI is passed by
                ' value, so the caller's counter does not advance.
                dondevoyenI = dondevoyenI + 1
                cin = "i" & Format(dondevoyenI, "00") & Left(DetallePaylol, 48)
                ' Each send's result is discarded, and the method has no way to report a failure.
                bols = SendCmdToLast(cin, 50)
            End If
        Next



    End Sub
#End Region

#Region " IMPRESIÓN DE CHEQUES EN SLIP "
    ''' <summary>
    ''' Prints a cheque through the slip: opens the port, calls BIO_CancelTR when BIO_GetReadStatus
    ''' returns True, checks the slip sensor, then sends the cheque data between manual-mode on and
    ''' off commands.
    ''' </summary>
    Friend Function BIO_ChequeSlip(ByVal etotalcheque As Double, ByVal ecliente As String, ByVal lafecha As String) As Boolean

        '////////////////////////////////////////////////////IMPRIME UN CHEQUE
        Dim bols As Boolean = False

        BIO_Iniciopts()
        ' Runs before the Try block, ahead of any slip check.
        If BIO_GetReadStatus() Then BIO_CancelTR()

        Try
            '//Traemos los Datos
            Dim dato As S6PrinterData = Impr_thfka.GetS6PrinterData
            ' Bit_Slip must read 1, meaning a cheque sits in the slip; otherwise the user is
            ' warned, the port closed and False returned before any command is sent.
            If Val(dato.Bit_Slip) <> 1 Then
                '//Bit_Slip
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
                BIO_Closeport()
                Return False
            End If
            '//Activamos el Modo Manual
            bols = SendCmdToLast(":1", 50)
            '//48
            If bols = False Then
                ' If manual mode is refused, nothing else is sent.
                BIO_Closeport()
                Return False
            End If

            ' Formatted with IdBsFormat, and only commas are removed in the command below, so a
            ' dot in the amount stays, unlike the payment amounts; Left(x & Space(50), 50) pads or
            ' truncates so customer and date are each exactly 50 characters.
            Dim mlstotalcheque As String = Format(etotalcheque, IdBsFormat)
            '//Envio l Monto
            bols = SendCmdToLast("<" & 0 & 2 & 1 & 1 & 3 & Replace(mlstotalcheque, ",", "") & Left(ecliente & Space(50), 50) & Left(lafecha & Space(50), 50), 50)
            '//50
            System.Threading.Thread.Sleep(50)
            '//Cerramos el Modo Manual
            SendCmdToLast(":0", 50)
            '//49
            BIO_Closeport()
            ' Manual mode is switched off whether or not the data send succeeded, and that
            ' command's own result is discarded, so the return reflects the cheque data command
            ' only.
            If bols Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception inside the Try closes the port and returns False.
            BIO_Closeport()
            Return False

        End Try

    End Function
#End Region

End Class
