' Loads the merchant settings for card gateway 5 from a one-line .dat file, runs card purchases
' and voids through the modal Tpay_GetDatosCard dialog, and saves, prints and shows receipt text
' files kept in the temp folder's vc_i5 directory. Settings pass from the file into
' PrincipalDataConf and are split into the merchant, terminal, user and branch fields. They are
' then copied, with a label field in front, into the shared Ndatamerchant buffer. The card methods
' call ValidarDatosInfParam before and after the dialog, so blank fields get reloaded.
' Save_TiquetePos writes numbered receipts that Imprime_Voucher and Muestra_Voucher later find by
' that number, and errors come back either pipe-delimited from PreparaErrAnswer or as JSON from
' PreparaErrorJasonA.
Imports System.IO
Imports System.Net.Mail

Public Class Merchant_TheFactoryHka
    Dim PinpadReady As Integer = 0
    ''' <summary>
    ''' Holds the last answer built by Imprime_ReporteSitef.
    ''' </summary>
    Friend LocalAnswer As String = ""
    Const linkApi As String = "https://api.sitefdevenezuela.com/prod/s4/"
    ''' <summary>
    ''' These settings are filled by PreparaVariablesDatos from the file or by AsignarVariables from
    ''' Ndatamerchant, and a blank merchant id or user makes ValidarDatosInfParam reload them.
    ''' </summary>
    Dim PhoneNumberVinculed As String = "" : Dim BancosReciben As String = ""
    Dim Nmerchanid As String = "" : Dim Nterminalid As String = "" : Dim Sitefuser As String = ""
    Dim SitefPass As String = "" : Dim Idbranch As String = "" : Dim CodeStall As String = "" : Dim Bparamaditt As String = ""
    ''' <summary>
    ''' This number goes into the settings file name, making it clmalm115.dat, and is passed to the
    ''' card dialog.
    ''' </summary>
    Const NrumeroPasarellaInterna As Byte = 5 '- A cada Pasarela ley un numero
    ''' <summary>
    ''' Holds the last line of the settings file minus its first character, so its pipe-separated
    ''' fields start directly with merchant;terminal.
    ''' </summary>
    Dim PrincipalDataConf As String = "" '- Capturada del DAT con la variable Numero X
    Friend Function IniciarConf() As Boolean
        '- Leemos el concilio 
        Ndatamerchant.Length = 0
        ' Loading must come first because ReAsignarVariablePrincipal copies PrincipalDataConf; if
        ' the file is missing, Ndatamerchant stays empty and False is returned.
        If Not AbreConfInicial() Then Return False
        ReAsignarVariablePrincipal()
        Return True
    End Function
    Friend Function AbreConfInicial() As Boolean
        '- Abrimos el archivo 
        Dim nmerchrut As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        If Not My.Computer.FileSystem.FileExists(nmerchrut) Then Return False
        Try
            FileOpen(1, nmerchrut, OpenMode.Input)
            Dim str2 As String
            ' Each line overwrites PrincipalDataConf, so only the last line counts, and Mid drops
            ' the leading 'x' that CierraConfVpos writes.
            While Not EOF(1)
                str2 = LineInput(1)
                PrincipalDataConf = Mid(str2, 2)
            End While
            FileClose(1)
            ' Parsing runs inside the Try, so a line with too few fields makes
            ' PreparaVariablesDatos throw, and the method then returns False.
            PreparaVariablesDatos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Friend Function CierraConfVpos(nptovpos As String) As Boolean
        '- Grabamos el archivo 
        Dim nmerchrut As String = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"
        Try
            ' Output mode replaces the whole file with a single line, 'x' plus the value, which
            ' AbreConfInicial reads back without the 'x'.
            FileOpen(1, nmerchrut, OpenMode.Output)
            PrintLine(1, "x" & nptovpos)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    Public Sub ReAsignarVariablePrincipal()
        '- Permite Asignar los Campos en la Variable Principal 
        Ndatamerchant.Length = 0
        ' The fixed label becomes field 0, so every field of PrincipalDataConf sits one index
        ' higher here, which is why AsignarVariables reads from index 1 while
        ' PreparaVariablesDatos reads from index 0.
        Ndatamerchant.Append("Sistemas DordaBex - Hotel |" & PrincipalDataConf)
    End Sub
    Public Sub ValidarDatosInfParam()
        '- Permite Validar si los Datos Principales estan Cargados
        If Nmerchanid = "" And Sitefuser = "" And Not Ndatamerchant.ToString = "" Then AsignarVariables()
        If Nmerchanid = "" Or Sitefuser = "" Then AbreConfInicial()
    End Sub
    Private Sub AsignarVariables()
        '- Permite Asignar los Campos en la Variable Principal 
        Dim Nlinea As String() = Split(Ndatamerchant.ToString, "|")
        ' This only rejects a buffer with no pipe at all; indexes up to 7 are read below, so fewer
        ' than eight fields raises an index error, which nothing catches here.
        If UBound(Nlinea) <= 0 Then Exit Sub
        If Not Nlinea(1) = "" Then
            ' Appending ';' guarantees a second element, so 'M01' becomes {'M01',''} and a missing
            ' terminal id gives an empty Nterminalid instead of an index error.
            Dim Nmenos As String() = Split(Nlinea(1) & ";", ";")
            Nmerchanid = Nmenos(0) : Nterminalid = Nmenos(1)
        End If
        If Not Nlinea(2) = "" Then
            Dim Nmenos As String() = Split(Nlinea(2) & ";", ";")
            Sitefuser = Nmenos(0) : SitefPass = Nmenos(1)
        End If
        Idbranch = Nlinea(4) : CodeStall = Nlinea(5) : PhoneNumberVinculed = Nlinea(6)
        BancosReciben = Nlinea(7)
    End Sub
    Private Sub PreparaVariablesDatos()
        '- Permite Asignar los Campos en la Variable Principal 
        Dim Nlinea As String() = Split(PrincipalDataConf, "|")
        ' The layout is that of AsignarVariables shifted down by one: 'M01;T9|usr;pw|x|B1|C2|P|BK'
        ' gives merchant M01, terminal T9, user usr, password pw, branch B1, stall C2, phone P and
        ' banks BK, and at least seven fields are needed.
        If UBound(Nlinea) <= 0 Then Exit Sub
        If Not Nlinea(0) = "" Then
            Dim Nmenos As String() = Split(Nlinea(0) & ";", ";")
            Nmerchanid = Nmenos(0) : Nterminalid = Nmenos(1)
        End If
        If Not Nlinea(1) = "" Then
            Dim Nmenos As String() = Split(Nlinea(1) & ";", ";")
            Sitefuser = Nmenos(0) : SitefPass = Nmenos(1)
        End If
        Idbranch = Nlinea(3) : CodeStall = Nlinea(4) : PhoneNumberVinculed = Nlinea(5)
        BancosReciben = Nlinea(6)
    End Sub
    Friend Function Compra_TarjetaS(TiPoCard As Short, Nmonto As Double, Ncedula As String, OrderNumber As String) As String
        ' Zero or negative amounts are refused before the dialog opens, returning code 199 in the
        ' pipe-delimited answer.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", 48, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        ' Separators are stripped, so an amount formatted as 1,234.50 would become 123450.
        Dim Nmontos As String = Replace(Replace(My_Formati(Nmonto, decTot), ",", ""), ".", "")
        Dim nced As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(nced) Then nced = ""
        ValidarDatosInfParam()
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 0, "", Nmerchanid, Nterminalid, "", "", OrderNumber, NrumeroPasarellaInterna, 0)
        Tpay_GetDatosCard.ShowDialog()
        ValidarDatosInfParam()
        ' The result is whatever NMerchantParam holds once the modal dialog closes; the second
        ' ValidarDatosInfParam reloads the settings if they are blank at that point.
        Return NMerchantParam.ToString
    End Function
    Friend Function AnulaCompra_TarjetaS(TiPoCard As Short, Nmonto As Double, Ncedula As String, IDDEvol As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", 48, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim Nmontos As String = Replace(Replace(My_Formati(Nmonto, decTot), ",", ""), ".", "")
        Dim nced As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(nced) Then nced = ""
        ValidarDatosInfParam()
        ' The flow is the same as Compra_TarjetaS, except that 1 replaces 0 and the devolution id
        ' takes the order-number slot.
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 1, "", Nmerchanid, Nterminalid, "", "", IDDEvol, NrumeroPasarellaInterna, 0)
        Tpay_GetDatosCard.ShowDialog()
        ValidarDatosInfParam()
        Return NMerchantParam.ToString
    End Function
    Friend Function Imprime_Voucher(d3xdnro As Integer) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        ' Receipts are looked up as '<number>.txt' in the same temp folder that Save_TiquetePos
        ' writes to.
        Dim nvcansw3s As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i5\" & d3xdnro & ".txt"
        If Not My.Computer.FileSystem.FileExists(nvcansw3s) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        ' Colons are removed, so C:\Temp\vc_i5\7.txt is passed on as C\Temp\vc_i5\7.txt, the same
        ' shape that Save_TiquetePos returns.
        ReciboAllPos("****" & Replace(nvcansw3s, ":", "") & "|")
        Return PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")
    End Function
    Friend Function Imprime_VoucherUltimo() As String
        '- NO APLICA PARA SELF SERVICE 
        ValidarDatosInfParam()
        Dim jtyssend As String = ""
        Return jtyssend
    End Function
    Friend Function Muestra_Voucher(d3xdnro As Integer) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        Dim nvcansw3s As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i5\" & d3xdnro & ".txt"
        If Not My.Computer.FileSystem.FileExists(nvcansw3s) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        Try
            Dim ttytys As String = "" : Dim Acursorr As String
            Try
                FileOpen(1, nvcansw3s.ToString, OpenMode.Input)
                Dim lineas(6) As String
                While Not EOF(1)
                    Acursorr = LineInput(1)
                    ' Each line is rejoined with CRLF, so the returned text keeps its line breaks
                    ' and ends with one.
                    ttytys = ttytys + Acursorr + vbCrLf
                End While
                FileClose(1)
            Catch ex As Exception
                Return PreparaErrAnswer(199, "No se encontraron los Datos")
                '- Control de Error 
            Finally
                FileClose(1)
            End Try
            ' A read error inside the inner Try returns 199, so 201 is only returned with the
            ' whole text.
            Return PreparaErrAnswer(201, ttytys)
        Catch ex As Exception
            Return PreparaErrAnswer(199, "No se encontraron los Datos")
        End Try
    End Function
    Friend Function Imprime_ReporteSitef(NmenuSend As Byte) As String
        '- Imprime el Reporte Resumido de Ventas
        ValidarDatosInfParam()
        Dim rest As String = ""
        Dim nreturnd As String = "199|" & rest : LocalAnswer = nreturnd
        Return nreturnd
    End Function
    Private Function EnviarCMDFiscal(laadressStr As String, paramSTR As String) As String
        '- Enviamos el comando al API para el Sistema Fiscal 
        Dim objFP As FiscalPrinters_TheFactory = New FiscalPrinters_TheFactory
        Dim Res As String = ""
        Try
            Dim bre As Boolean = objFP.BIO_Enviar(Res)
            Dim Nanswer As String = ""
            If bre Then Nanswer = ""
            Return Nanswer
        Catch ex As Exception
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try
    End Function
    Friend Function ChecK_Status_legal(rifinfo As String) As Boolean
        Return True
    End Function

    Friend Function PreparaErrorJasonA(ulo As Integer, nmensaje As String) As String
        '- Metodo para mostrar errores como tal 
        Dim nvcod As String = "MNotCont" : Dim nvmen As String = "nmensaje"
        ' Code 1 is reported as ErrCom with 'Error del Servicio ' before the message; any other
        ' number becomes its decimal text, so 199 gives codRespuesta "199".
        If ulo = 1 Then
            nvcod = "ErrCom" : nvmen = "Error del Servicio " & nmensaje
        Else
            nvcod = ulo : nvmen = nmensaje
        End If
        ' Only the code and the message vary, and every other key gets a fixed empty, zero, false
        ' or placeholder value.
        Return "{" & Chr(34) & "codRespuesta" & Chr(34) & ":" & Chr(34) & nvcod & Chr(34) &
        "," & Chr(34) & "mensajeRespuesta" & Chr(34) & ":" & Chr(34) & nvmen & Chr(34) &
        "," & Chr(34) & "nombreVoucher" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "numSeq" & Chr(34) & ":0" &
        "," & Chr(34) & "numeroTarjeta" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "cedula" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "montoTransaccion" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "montoAvance" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "montoServicios" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "montoServiciosAprobado" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "tipoCuenta" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "tipoTarjeta" & Chr(34) & ":" & Chr(34) & " " & Chr(34) &
        "," & Chr(34) & "fechaExpiracion" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "existeCopiaVoucher" & Chr(34) & ":false" &
        "," & Chr(34) & "fechaTransaccion" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "horaTransaccion" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "terminalVirtual" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "tipoTransaccion" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "numeroAutorizacion" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "codigoAfiliacion" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "tid" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "numeroReferencia" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "nombreAutorizador" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "codigoAdquiriente" & Chr(34) & ":" & Chr(34) & "000" & Chr(34) &
        "," & Chr(34) & "numeroLote" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "tipoProducto" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "bancoEmisorCheque" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "numeroCuenta" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "numeroCheque" & Chr(34) & ":" & Chr(34) & Chr(34) &
        "," & Chr(34) & "archivoCierre" & Chr(34) & ":" & Chr(34) & Chr(34) & "}"
    End Function

    Friend Function PreparaErrAnswer(ulo As Integer, nmensaje As String) As String
        '- Sustitucion de JSON - Para devolucion de Errores 
        Dim nvcod As String = "MNotCont" : Dim nvmen As String = "nmensaje"
        nvcod = ulo : nvmen = nmensaje
        ' The answer has 29 pipe separators: the code is in field 0, TRANSACC in field 2, the
        ' message in field 3, zeros in fields 4 and 5, then empty fields, a 0 in field 28 and a
        ' trailing pipe.
        Return nvcod & "|" & "|TRANSACC|" & nvmen & "|0|0|" &
        "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" &
        "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" &
        0 & "|"
    End Function

    Friend Sub Funciones_listadas(oblo As Object)
        ' Cmblist ends up referring to the passed control, so the caller's combo box is the one
        ' refilled; an argument that is not a ComboBox fails this conversion.
        Dim Cmblist As New ComboBox : Cmblist = oblo
        Cmblist.Items.Clear()
        Cmblist.Items.Add("Compra con Tarjeta Débito")
        Cmblist.Items.Add("Compra con Tarjeta Crédito")
        Cmblist.Items.Add("Anulación Tarjeta Débito")
        Cmblist.Items.Add("Anulación Tarjeta Crédito")
        Cmblist.Items.Add("Cierre de Lote")
        Cmblist.Items.Add("Reporte Resumido de transacciones")
        Cmblist.Items.Add("Ultima Transacción Aprobada")
        Cmblist.Items.Add("Imprimir Voucher por Nro. DordaBex")
        Cmblist.Items.Add("Mostrar Voucher por Nro. DordaBex")
    End Sub
    Friend Function MerchanServiciosPropiosStr(nlongi As Byte) As String
        Dim retdx As String = ""
        ' This is the inverse of MerchanServiciosPropiosByte: 1 and 2 map to the two labels, and
        ' any other value maps to an empty string.
        If nlongi = 1 Then
            retdx = "T. Debito"
        ElseIf nlongi = 2 Then
            retdx = "T. Credito"
        End If
        Return retdx
    End Function
    Friend Function MerchanServiciosPropiosByte(nlongi As String) As Byte
        Dim retdx As Byte = 0
        ' Anything other than the two exact labels, including an empty string, yields 0.
        If nlongi = "T. Debito" Then
            retdx = 1
        ElseIf nlongi = "T. Credito" Then
            retdx = 2
        End If
        Return retdx
    End Function

    Friend Sub Funciones_listadasCobroPagos(oblo As Object)
        Dim Cmblist As New ComboBox : Cmblist = oblo
        Cmblist.Items.Clear()
        ' The labels come from MerchanServiciosPropiosStr, so a selected item converts back to 1
        ' or 2 through MerchanServiciosPropiosByte.
        Cmblist.Items.Add(MerchanServiciosPropiosStr(1))
        Cmblist.Items.Add(MerchanServiciosPropiosStr(2))
    End Sub
    Friend Function Save_TiquetePos(ento As String, Optional Nnametemp As Byte = 0) As String
        '- Permite asignar los valores de un espacio de trabajo en el numero de retorno asignado 
        If ento = "" Then Return ""
        Dim nvtemporary As String = ""
        Dim NumTomado As Boolean = False

        ' A purchase answer that starts with this no-data marker is not saved.
        If Left(ento, 16) = "COMPRA|Sin Datos" Then Return ""
        Try
            Dim Nrutes As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i5\"
            If Not My.Computer.FileSystem.DirectoryExists(Nrutes) Then My.Computer.FileSystem.CreateDirectory(Nrutes)
            Dim Nentory As String = Replace(ento, vbLf, vbCrLf)
            Dim nvcornt As String = "temp1"
            ' With the default 0, a new number is taken from the 'k' counter and used as the file
            ' name; any other value writes temp1.txt with no number line.
            If Nnametemp = 0 Then
                Dim Andum As Integer = AumentarNumbers("k"c) : nvcornt = Andum
                NumTomado = True
                ' The label prefix is 19 characters long, so the 30-character cut still holds any
                ' Integer, which is at most 11 characters with its sign.
                Nentory = Nentory & Left("     NRO. DORDABEX:" & Andum, 30) & vbCrLf
            End If
            Dim mnrtta As String = Nrutes & nvcornt & ".txt"
            FileOpen(1, mnrtta, OpenMode.Output)
            If Not Nentory = "" Then PrintLine(1, Nentory)
            FileClose(1)
            ' This drops the second character, which for a drive path is the colon, so
            ' C:\Temp\vc_i5\12.txt is returned as C\Temp\vc_i5\12.txt.
            nvtemporary = Left(mnrtta, 1) & Mid(mnrtta, 3)
            Return nvtemporary
        Catch ex As Exception
            ' A failed write gives the taken number back to the counter, so the next receipt
            ' reuses it.
            FileClose(1) : If NumTomado Then DisminuirNumbers("k"c)
            Return ""
        End Try
    End Function
    Friend Function DevStrSecond(alm As String, nint As Integer) As String
        ' Appending ':' adds a trailing empty part, so 'a:b' splits into {'a','b',''}: nint 1
        ' gives 'b', nint 2 gives '', and larger indexes fall into the Catch and also return ''.
        Dim Cortes As String() = Split(alm & ":", ":")
        Try
            Return Cortes(nint)
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
