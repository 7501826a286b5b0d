''' <summary>
''' Sends electronic fiscal documents, cancellations, email resends and withholding receipts to a
''' remote web service as JSON over HTTP POST with a bearer token. Settings come from a local
''' "||"-delimited text file: OpenConfDfacture reads it and AbrirConfLocal splits it into the
''' private fields. Every request method calls AbrirConfLocal first whenever the token is empty.
''' Each operation builds its JSON by concatenation, escaping text with TextoJson, and takes its
''' endpoint from ObtenerIPaction. PostComProcesar returns a "code|body" string, and
''' AdministraResultadoCL parses it into the shared LocalAnswer field, which callers return behind a
''' "201|" or "199|" prefix, so LocalAnswer always reflects the most recent call.
''' </summary>
Public Class FctDig_smart
    ''' <summary>
    ''' Fields from here through UrlLink are filled only by AbrirConfLocal; until it succeeds they
    ''' stay Nothing, which VB string comparison treats as equal to "".
    ''' </summary>
    Dim RifEmisor As String
    Dim NovaToken As String
    ''' <summary>
    ''' 1 when the settings file asks to email the customer, otherwise 0; sent verbatim as the
    ''' quoted "sendmail" value.
    ''' </summary>
    Dim EnviarEmailconFct As Byte
    ''' <summary>
    ''' 1 when SMS is enabled; only then is a "sendsms" key written into the invoice JSON.
    ''' </summary>
    Dim EnviarSmsconFct As Byte
    Dim ItemsDeatails As Boolean
    Dim nombreSucursal As String
    Dim direccSucursal As String
    ''' <summary>
    ''' Base service address; ObtenerIPaction appends the endpoint name with no separator, so the
    ''' stored value must already end with "/".
    ''' </summary>
    Dim UrlLink As String
    ''' <summary>
    ''' Only GetLinkDefault reads this; requests use UrlLink from the settings file.
    ''' </summary>
    Dim LlinkkDefault As String = "https://bck-test.factura-smart.com/"
    ''' <summary>
    ''' Pipe-separated result of the last AdministraResultadoCL call: "true|f1|…|f7|0" on success or
    ''' "199|f1|…|f7|0" on failure.
    ''' </summary>
    Dim LocalAnswer As String = ""

    ''' <summary>
    ''' Returns True only when a GET on the base URL answers HTTP 200 with a body exactly equal to
    ''' one of the two accepted strings; another body or another success code shows a warning box,
    ''' while any exception returns False with no message.
    ''' </summary>
    Friend Function CheckConecction() As Boolean
        If NovaToken = "" Then AbrirConfLocal()
        ' ObtenerIPaction(3) adds no path, so this is the base service URL. WebRequest.Create runs
        ' inside the Try here.
        Dim LApikey As String = ObtenerIPaction(3)
        Dim strB As New Text.StringBuilder
        strB.Clear()

        Dim resultConnec As Boolean = False
        Dim showmsgerror As String = "No hay conexión con la plataforma de Smart, verifique su conexión a internet o comuniquese con el proveedor del servicio"
        ' Stays 1 (failure) unless the accepted body is matched, and decides whether the warning
        ' is shown.
        Dim resultError As Byte = 1
        Try
            Dim myReq As System.Net.WebRequest = System.Net.WebRequest.Create(LApikey)
            myReq.Method = "GET"
            myReq.ContentType = "application/x-www-form-urlencoded"

            Using response As System.Net.WebResponse = myReq.GetResponse()
                Dim response_code = DirectCast(response, Net.HttpWebResponse).StatusCode
                If response_code = 200 Then

                    Using objReader As New System.IO.StreamReader(response.GetResponseStream())
                        Dim getAnswer As String = objReader.ReadToEnd()

                        ' The comparison is exact and case-sensitive with no trimming, so a
                        ' trailing newline or extra space in the body counts as a failure.
                        If getAnswer = "API Trabajando OK!" Or getAnswer = "SMART - Derechos Reservados - 2023" Then
                            resultConnec = True
                            resultError = 0
                        End If
                    End Using
                End If
            End Using

            If resultError = 1 Then
                MessageBox.Show(showmsgerror, "Error en respuesta de la plataforma", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return resultConnec
        Catch ex As Exception

            ' HttpWebRequest raises on non-success status codes, so those, like network errors,
            ' end here silently.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Cancels a document by posting its type, the number given in NroControl, the observation and
    ''' the issuer tax id to the "anulacion" endpoint; returns "201|" or "199|" followed by
    ''' LocalAnswer, e.g. "201|true|…" or "199|199|…".
    ''' </summary>
    Friend Function AnularInvoice(ByVal Idtipoc As Short, ByVal NroFactura As String, ByVal NroControl As String, ByVal Observaciones As String) As String
        Dim Resultado As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        If NovaToken = "" Then AbrirConfLocal()
        Dim _Byte As Byte = 1
        Dim USerControl As String = NroControl
        Dim TipoDocSmar As Byte = 1
        ' Service document types: Idtipoc 1 gives 3, 2 gives 2, 3 gives 4, 4 gives 5, and any
        ' other value gives 1.
        If Idtipoc = 1 Then
            TipoDocSmar = 3 'Nota de credito
        ElseIf Idtipoc = 2 Then
            TipoDocSmar = 2 'Nota de debito
        ElseIf Idtipoc = 3 Then
            TipoDocSmar = 4 'Nota de entrega
        ElseIf Idtipoc = 4 Then
            TipoDocSmar = 5 'Guia de despacho
        Else
            TipoDocSmar = 1 'Factura
        End If

        Dim resultError As String = "199|Error no Identificado"
        Dim strparamas As New Text.StringBuilder
        strparamas.Clear()
        ' The type code is written inside quotes, so the service receives it as a JSON string such
        ' as "3", not as a number.
        strparamas.Append("{""idtipodocumento"":""" _
                          & TipoDocSmar & """,""numerodocumento"":""" _
                          & TextoJson(USerControl) & """,""observacion"":""" _
                          & TextoJson(Observaciones) & """,""rif"":""" _
                          & TextoJson(RifEmisor) & """}")

        Dim AnularInvoiceUrl As String = ObtenerIPaction(1)

        ' The header is always added because "Bearer " is non-empty even when the token failed to
        ' load.
        Dim strdatos As String = PostComProcesar(AnularInvoiceUrl, strparamas.ToString, "Bearer " & NovaToken)

        If AdministraResultadoCL(strdatos) Then

            resultError = "201|" & LocalAnswer

        Else
            resultError = "199|" & LocalAnswer

        End If
        Return resultError

    End Function
    ''' <summary>
    ''' Same request and result pattern as AnularInvoice, posting the document number, issuer tax id
    ''' and target email to the "email" endpoint.
    ''' </summary>
    Friend Function EnviarEmailInvoice(NroControl As String, emailstr As String) As String

        Dim resultError As String = "199|Error no Identificado"
        If NovaToken = "" Then AbrirConfLocal()

        Dim strparamas As New Text.StringBuilder
        strparamas.Clear()
        strparamas.Append("{""numerodocumento"":""" _
                          & TextoJson(NroControl) & """,""rif"":""" _
                          & TextoJson(RifEmisor) & """,""email"":""" _
                          & TextoJson(emailstr) & """}")

        Dim AnularInvoiceUrl As String = ObtenerIPaction(2)

        Dim strdatos As String = PostComProcesar(AnularInvoiceUrl, strparamas.ToString, "Bearer " & NovaToken)

        If AdministraResultadoCL(strdatos) Then

            resultError = "201|" & LocalAnswer

        Else
            resultError = "199|" & LocalAnswer

        End If
        Return resultError
    End Function

    ''' <summary>
    ''' Parses the "code|body" string from PostComProcesar with plain splitting rather than a JSON
    ''' parser, fills LocalAnswer, and returns True only when the code is 201 and the first body
    ''' field's value is literally true. Every other non-empty input also shows a message box.
    ''' </summary>
    Friend Function AdministraResultadoCL(ByVal errltexto As String) As Boolean


        ' Default answer kept when the input is empty.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then Return False

        ' The appended "|" guarantees index 1 exists even when the input has no pipe; a body that
        ' itself contains "|" is cut at that pipe.
        Dim somedatos As String() = Split(errltexto & "|", "|")
        ' Braces are removed and the body split on commas; the eight appended commas guarantee at
        ' least nine elements, so indexes 0 to 7 never go out of range. Example:
        ' {"a":true,"b":"7"} gives "a":true, "b":"7", then empty pieces, and LocalAnswer becomes
        ' "true|7||||||0". A comma or colon inside a value shifts the fields.
        Dim datosToProcesar As String() = Split(Replace(Replace(somedatos(1) & StrDup(8, ","), "{", ""), "}", ""), ",")
        Dim DestinateError As Boolean = True
        If somedatos(0) = "201" Then
            ' Takes the text after the first colon and strips quotes, so "a":true yields true.
            Dim result As String = Replace(DevStrSecond(datosToProcesar(0), 1), """", "")
            If result = "true" Then


                ' Field 2 takes the piece after the second colon, the others the piece after the
                ' first; the trailing "0" keeps nine pipe-separated parts.
                LocalAnswer = result & "|" _
                   & Replace(DevStrSecond(datosToProcesar(1), 1), """", "") & "|" _
                   & Replace(DevStrSecond(datosToProcesar(2), 2), """", "") & "|" _
                  & Replace(DevStrSecond(datosToProcesar(3), 1), """", "") & "|" _
                  & Replace(DevStrSecond(datosToProcesar(4), 1), """", "") & "|" _
                  & Replace(DevStrSecond(datosToProcesar(5), 1), """", "") & "|" _
                  & Replace(DevStrSecond(datosToProcesar(6), 1), """", "") & "|" _
                  & Replace(DevStrSecond(datosToProcesar(7), 1), """", "") & "|" _
                  & "0"
                DestinateError = False
                Return True

            End If

        End If
        ' Always True when reached, because the only place that sets it False returns immediately.
        If DestinateError Then


            ' Same layout as the success answer, but the first part is "199" instead of the first
            ' field's value.
            LocalAnswer = "199|" & Replace(DevStrSecond(datosToProcesar(1), 1), """", "") & "|" _
                & Replace(DevStrSecond(datosToProcesar(2), 2), """", "") & "|" _
               & Replace(DevStrSecond(datosToProcesar(3), 1), """", "") & "|" _
               & Replace(DevStrSecond(datosToProcesar(4), 1), """", "") & "|" _
               & Replace(DevStrSecond(datosToProcesar(5), 1), """", "") & "|" _
               & Replace(DevStrSecond(datosToProcesar(6), 1), """", "") & "|" _
               & Replace(DevStrSecond(datosToProcesar(7), 1), """", "") & "|" _
               & "0"


            ' Shows field 3 with the text "message", quotes removed and colons turned into spaces.
            ' For a transport failure the body is "errnum description" with no commas, so field 3
            ' is empty and only "Error " appears unless the description contains commas.
            MsgBox("Error " & Replace(Replace(Replace(datosToProcesar(3), "message", ""), """", ""), ":", " "), MsgBoxStyle.Exclamation, "Resultado con Errores")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns the constant field; it does not read the settings file.
    ''' </summary>
    Friend Function GetLinkDefault() As String
        Return LlinkkDefault
    End Function
    ''' <summary>
    ''' Reads every line of the settings file under the company folder and joins them with no
    ''' separator, so line breaks vanish while the "||" delimiters survive. Returns "" when the file
    ''' is missing or reading fails.
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim Appath = RutaMain.ToString & EmpFolder & "Servicios\" & "confSmartL_Key.dll"
        Try
            If Not My.Computer.FileSystem.FileExists(Appath) Then Return ""

            Dim _cadena As String = ""
            ' Uses the fixed file number 1, also used by Save_ConfDfacture and the handler in
            ' AbrirConfLocal, so number 1 must be free during the call.
            FileOpen(1, Appath, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                _cadena += LineInput(1)
            Loop
            FileClose(1)
            Return _cadena
        Catch Ex As Exception
            ' Releases file number 1 so a failed read does not keep it open.
            FileClose(1)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the settings file with one record; PrintLine adds a newline, which
    ''' OpenConfDfacture drops on reading. The record needs at least 20 "||"-separated fields for
    ''' AbrirConfLocal to accept it.
    ''' </summary>
    Public Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim Appath = RutaMain.ToString & EmpFolder & "Servicios\" & "confSmartL_Key.dll"
        Try

            FileOpen(1, Appath, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch Ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Sets the captions and combo choices of the configuration form for this service.
    ''' </summary>
    Friend Sub ListarConfOptions()
        Fact_digi_config.Lbldet1.Text = "Token Empresarial"
        Fact_digi_config.Lbldet2.Text = IDpais.ToString & " Empresarial"
        Fact_digi_config.Lbldet3.Text = "Nombre Sucursal"
        Fact_digi_config.Lbldet3Ext.Text = "Dirección Sucursal"
        Fact_digi_config.Lbldet4Ext.Text = "URL del Servicio"
        Fact_digi_config.Lbldet4.Text = "Opciones de Envío Email"
        Fact_digi_config.CmbM1.Items.Clear()
        ' These item texts must match exactly the strings AbrirConfLocal compares in fields 3, 4
        ' and 5; any other text reads as the "do not send" option.
        Fact_digi_config.CmbM1.Items.Add("Enviar Email al cliente")
        Fact_digi_config.CmbM1.Items.Add("No Enviar Email al cliente")
        Fact_digi_config.Lbldet5.Text = "Detalle de Items"
        Fact_digi_config.CmbM2.Items.Clear()
        Fact_digi_config.CmbM2.Items.Add("Enviar Items del documento")
        Fact_digi_config.CmbM2.Items.Add("No Enviar Items del documento")
        Fact_digi_config.Lbldet6.Text = "Opciones de Envío SMS"
        Fact_digi_config.CmbM3.Items.Clear()
        Fact_digi_config.CmbM3.Items.Add("Enviar SMS al cliente")
        Fact_digi_config.CmbM3.Items.Add("No Enviar SMS al cliente")
        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()
        ' This later assignment replaces the caption set two lines above, so the label shows this
        ' text.
        Fact_digi_config.Lbldet7.Text = "Retenciones de Impuestos"
        Fact_digi_config.CmbM4.Items.Clear()
        Fact_digi_config.CmbM4.Items.Add("Aplicar Retenciones de Impuestos")
        Fact_digi_config.CmbM4.Items.Add("No Aplicar Retenciones de Impuestos")


    End Sub

    Private Function TextoJson(ByVal valor As Object) As String
        Dim texto As String = Convert.ToString(valor)
        Dim sb As New Text.StringBuilder(texto.Length)
        For Each c As Char In texto
            Select Case c
                Case """"c
                    sb.Append("\""")
                Case "\"c
                    sb.Append("\\")
                Case ControlChars.Cr
                    sb.Append("\r")
                Case ControlChars.Lf
                    sb.Append("\n")
                Case ControlChars.Tab
                    sb.Append("\t")
                Case Else
                    If AscW(c) < 32 Then
                        sb.Append("\u" & AscW(c).ToString("x4"))
                    Else
                        sb.Append(c)
                    End If
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Returns piece nint of alm split on ":", or "" when that piece does not exist. The appended
    ''' ":" keeps index 1 present, e.g. "id":"7" gives pieces "id", "7" and "", so index 1 is "7"
    ''' with its quotes.
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String
        Dim rst As String() = Split(alm & ":", ":")

        Try

            Return rst(nint)

        Catch ex As Exception
            Return ""
        End Try


    End Function
    ''' <summary>
    ''' Maps 1 to anulacion, 2 to email, 3 to the bare base URL, 4 to retencion, and 0 or any other
    ''' value to facturacion, each joined straight onto UrlLink.
    ''' </summary>
    Private Function ObtenerIPaction(ByVal Noption As Byte) As String
        Dim stradd As String = "facturacion"
        Select Case Noption
            Case 1
                stradd = "anulacion"
            Case 2
                stradd = "email"
            Case 3
                stradd = ""
            Case 4
                stradd = "retencion"
            Case Else
                stradd = "facturacion"

        End Select
        Return UrlLink & stradd


    End Function
    ''' <summary>
    ''' Posts the UTF-8 JSON body and returns "201|body" for HTTP 200 or "code|body" for another
    ''' success status. Any exception, including the WebException that GetResponse raises for error
    ''' statuses, returns "199|" with the error number and description, so the body of an error
    ''' response is not returned.
    ''' </summary>
    Private Function PostComProcesar(ByVal laadressStr As String, ByVal paramSTR As String, TokenBearer As String) As String
        Dim strdatos As String

        Dim strUri As String = laadressStr
        Dim myEnc As New System.Text.UTF8Encoding()
        Dim data As Byte() = myEnc.GetBytes(paramSTR)
        Try
            ' WebRequest.Create runs inside the Try, so an empty or malformed URL, such as an empty
            ' UrlLink when the settings never loaded, returns a 199 string.
            Dim requestWeb As System.Net.WebRequest = System.Net.WebRequest.Create(strUri)
            requestWeb.Method = "POST"
            requestWeb.ContentType = "application/json"
            ' Every caller in this class passes "Bearer " plus the token, so this header is always
            ' sent from here.
            If TokenBearer <> "" Then requestWeb.Headers.Add("Authorization", TokenBearer)

            Using stream As IO.Stream = requestWeb.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using
            Dim strresult As String = "Ninguna"
            Dim response_code As Net.HttpStatusCode
            Dim strEnson As String
            Using response As System.Net.WebResponse = requestWeb.GetResponse()
                response_code = DirectCast(response, Net.HttpWebResponse).StatusCode
                Using streamReader As New IO.StreamReader(response.GetResponseStream())
                    strEnson = streamReader.ReadToEnd()
                End Using
            End Using
            strresult = strEnson
            If response_code = 200 Then
                ' HTTP 200 is relabelled 201 because AdministraResultadoCL only treats the "201"
                ' prefix as success.
                strresult = "201" & "|" & strEnson
            Else
                strresult = response_code & "|" & strEnson
            End If

            strdatos = strresult
        Catch
            ' The catch has no exception variable, so the error details come from VB's Err object,
            ' which the catch fills.
            strdatos = "199|" & Err.Number & " " & Err.Description
        End Try
        Return strdatos

    End Function

    ''' <summary>
    ''' Splits the settings text on "||" and needs at least 20 fields (upper bound 19); with fewer,
    ''' including a missing file that yields a single empty field, it returns False and changes
    ''' nothing. It reads fields 0 to 5, 18 and 19 only. Because callers retry whenever the token is
    ''' empty, a failed load is attempted again on every call.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            Dim rst As String() = Split(OpenConfDfacture, "||")
            If UBound(rst) < 19 Then Return False

            NovaToken = rst(0)
            RifEmisor = rst(1)
            nombreSucursal = rst(2)
            ' Fields 18 and 19 exist here, because the check above needs at least 20 fields.
            direccSucursal = rst(18)
            UrlLink = rst(19)

            EnviarEmailconFct = 0
            ' Option fields compare against the exact combo texts from ListarConfOptions; anything
            ' else turns the option off.
            If rst(3) = "Enviar Email al cliente" Then EnviarEmailconFct = 1

            ItemsDeatails = False
            If rst(4) = "Enviar Items del documento" Then ItemsDeatails = True
            EnviarSmsconFct = 0
            If rst(5) = "Enviar SMS al cliente" Then EnviarSmsconFct = 1
            Return True
        Catch ex As Exception
            ' Releases file number 1 if an exception left it open.
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Derives the customer ID type code from the first character once "-", "." and spaces are
    ''' removed: V 1, P 2, J 3, E 4, G 5, C 6. Digits, empty input, lowercase letters and other
    ''' letters give 1. Example: "J-12345678-9" becomes "J123456789", giving 3.
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ByVal ndato As String) As Byte
        Dim Cargating As String = ndato
        Dim Cii As String = ndato
        ' Empty input becomes "0", which is numeric and so gives 1; input made only of separators
        ' is emptied by the lines below and returns 1 at the empty check.
        If Cii = "" Then Cii = "0"
        Cii = Replace(Cii, "-", "")
        Cii = Replace(Cii, ".", "")
        Cii = Trim(Cii)
        Cii = Replace(Cii, " ", "")
        Dim _byte As Byte = 1
        If Cii = "" Then Return _byte
        Dim Tipoced As String = Left(Cii, 1)
        If IsNumeric(Tipoced) Then Return _byte
        Select Case Tipoced
            Case "V"
                Return 1
            Case "P"
                Return 2
            Case "J"
                Return 3
            Case "E"
                Return 4
            Case "G"
                Return 5
            Case "C"
                Return 6
            Case Else
                Return 1

        End Select

    End Function
    ''' <summary>
    ''' Builds and posts a withholding receipt to the "retencion" endpoint: a header built from the
    ''' totals and supplier data, then one body entry per row of the DataGridView in Obji. Returns
    ''' "201|" or "199|" plus LocalAnswer, like the other request methods.
    ''' </summary>
    Friend Function ProcesarRetencion(ByVal IdtipoRetencion As Byte,
    ByVal TotalMontoGlobalDoc As Double,
    ByVal TotalExentoDoc As Double,
    ByVal TotalPercibidoDoc As Double,
    ByVal TotalBaseImpoDoc As Double,
    ByVal TotalTaxDoc As Double,
    ByVal TotalTaxRetenidoDoc As Double,
    ByVal Cii As String,
    ByVal nameProveedor As String,
    ByVal Ndireccione As String,
    ByVal Ntelef As String,
    ByVal Nemail As String,
    ByVal NroComprobanteReten As String,
    ByVal FechaEmite As String,
    ByVal FechaComprobante As String,
    ByVal MesFiscal As String,
    ByVal AnnioFiscal As String,
    ByVal NtasaCambio As Double,
    ByVal Obji As Object) As String

        Dim Resultado As String = "Error de proceso de facturación al recuperar el numero de Documento"
        If NovaToken = "" Then AbrirConfLocal()
        Dim tipoCustomer As Byte = GetTipoCedulaCustomer(Cii)
        Dim UserCed As String = Cii
        ' Removes only a leading non-digit character and keeps any separators, so "J-12345678" is
        ' sent as "-12345678" while GetTipoCedulaCustomer still finds J.
        If UserCed <> "" AndAlso Not IsNumeric(UserCed.Substring(0, 1)) Then UserCed = UserCed.Substring(1, (UserCed.Length - 1))

        Dim NFiscofiscal As String = ""
        Dim nroT As String = ""
        ' An empty phone number is sent as "0".
        If Ntelef = "" Then Ntelef = "0"

        Dim resultError As String = "199|Error no Identificado"

        Dim ComproCode As Byte
        ' IdtipoRetencion 0 gives comprobante type 2 and every other value gives 1; the row layout
        ' below is chosen separately, by whether the value is exactly 1.
        If IdtipoRetencion = 0 Then 'Retencion de Impuestos
            ComproCode = 2
        Else
            ComproCode = 1 'Retencione de iva
        End If
        Dim ncomproStr As String = NroComprobanteReten

        ' A numeric receipt number becomes the fiscal year text, then the Dev_NumeroMes result,
        ' then the number padded to eight digits, so "45" ends in "00000045"; non-numeric text is
        ' sent unchanged.
        If IsNumeric(NroComprobanteReten) Then ncomproStr = AnnioFiscal & Dev_NumeroMes(MesFiscal) & Format(Val(NroComprobanteReten), "00000000")

        Dim strparamas As New Text.StringBuilder
        strparamas.Clear()
        ' Unlike the invoice body, amounts and type codes here are unquoted JSON numbers; exento
        ' adds the exempt and perceived totals, fechaemision uses FechaComprobante and
        ' fechaentrega uses FechaEmite.
        strparamas.Append("{""rif"":""" & TextoJson(RifEmisor) & """,""numerocomprobante"":""" &
       TextoJson(ncomproStr) & """,""nombrecliente"":""" &
       TextoJson(nameProveedor) & """,""rifcedulacliente"":""" &
       TextoJson(UserCed) & """,""emailcliente"":""" &
       TextoJson(Nemail) & """,""idtipocedulacliente"":" &
       tipoCustomer & ",""idtipocomprobante"":" &
       ComproCode & ",""direccioncliente"":""" &
       TextoJson(Ndireccione) & """,""telefonocliente"":""" &
       TextoJson(Ntelef) & """,""total"":" & PrepararMontosDBLparaDB(TotalMontoGlobalDoc) & ",""exento"":" &
        PrepararMontosDBLparaDB(TotalExentoDoc + TotalPercibidoDoc) & ",""base"":" &
       PrepararMontosDBLparaDB(TotalBaseImpoDoc) & ",""impuesto"":" &
       PrepararMontosDBLparaDB(TotalTaxDoc) & ",""montoretenido"":" &
       PrepararMontosDBLparaDB(TotalTaxRetenidoDoc) & ",""sendmail"":""" &
       EnviarEmailconFct & """,""fechaemision"":""" &
       FechaFormatedYMD(FechaComprobante) & """,""fechaentrega"":""" &
       FechaFormatedYMD(FechaEmite) & """,""mesfiscal"":""" &
       TextoJson(MesFiscal.ToUpper) & """,""anniofiscal"":""" &
       TextoJson(AnnioFiscal) & """,""cuerporetencion"": [")

        ' Obji must hold a DataGridView; any other object fails this conversion, which no handler
        ' here catches.
        Dim DGV3 As DataGridView = Obji
        For i As Integer = 0 To DGV3.Rows.Count - 1
            ' Writes a comma before every row after the first, so the array stays valid for any
            ' row count, including zero.
            If i > 0 Then strparamas.Append(",")

            If IdtipoRetencion = 1 Then 'retencion de impuestos
                ' Layout for IdtipoRetencion 1: column 24 total, 8 base, 25 subtrahend, 9
                ' percentage, 10 withheld amount, 6 code, 7 description, 5 control number, 4
                ' invoice number, 3 date; exempt, rate and tax are sent as 0.
                Dim TotalDocumSTR As Double = DGV3.Item(24, i).Value
                Dim Montoexento As Double = 0
                Dim Montopercibido As Double = 0
                Dim Montobase As Double = DGV3.Item(8, i).Value
                Dim Sustraendo As Double = DGV3.Item(25, i).Value
                Dim AlicuotaStr As Double = 0
                Dim impuestoRetenido As Double = 0
                Dim PorcentSTR As Double = DGV3.Item(9, i).Value
                Dim MontoRetenido As Double = DGV3.Item(10, i).Value
                strparamas.Append("{""codigo"":""" & TextoJson(DGV3.Item(6, i).Value) &
                              """,""descripcion"":""" & TextoJson(DGV3.Item(7, i).Value) &
                              """,""numerocontrol"":""" & TextoJson(DGV3.Item(5, i).Value) &
                              """,""numerofactura"":""" & TextoJson(DGV3.Item(4, i).Value) &
                              """,""numerocredito"":""" & "" &
                              """,""numerodebito"":""" & "" &
                              """,""relacionado"":""" & "" &
                              """,""fecha"":""" & FechaFormatedYMD(DGV3.Item(3, i).Value) &
                              """,""total"":" & PrepararMontosDBLparaDB(TotalDocumSTR) &
                              ",""exento"":" & PrepararMontosDBLparaDB(Montoexento) &
                              ",""base"":" & PrepararMontosDBLparaDB(Montobase) &
                              ",""sustraendopn"":" & PrepararMontosDBLparaDB(Sustraendo) &
                              ",""alicuota"":" & PrepararMontosDBLparaDB(AlicuotaStr) &
                              ",""impuesto"":" & PrepararMontosDBLparaDB(impuestoRetenido) &
                              ",""porcentaje"":" & PrepararMontosDBLparaDB(PorcentSTR) &
                              ",""montoretenido"":" & PrepararMontosDBLparaDB(MontoRetenido) & "}")

            Else
                ' Layout for every other IdtipoRetencion: columns 9 to 15 hold total, exempt,
                ' base, rate, tax, percentage and withheld amount, 7 the control number and 2 the
                ' date.
                Dim TotalSTR As Double = DGV3.Item(9, i).Value
                Dim MontoExentoSTR As Double = DGV3.Item(10, i).Value
                Dim MontoPercibidoSTR As Double = 0
                Dim BaseStr As Double = DGV3.Item(11, i).Value
                Dim SustraendoPn As Double = 0
                Dim AlicuotaStr As Double = DGV3.Item(12, i).Value
                Dim impuestoRetenido As Double = DGV3.Item(13, i).Value
                Dim PorcentSTR As Double = DGV3.Item(14, i).Value
                Dim MontoRetenido As Double = DGV3.Item(15, i).Value
                Dim invOccurFiscal As String = ""
                Dim NotacreditoFiscal As String = ""
                Dim NotaDebitoFiscal As String = ""

                ' Column 4 holds a document-type code: "03" places the column 6 number in
                ' numerocredito, "02" in numerodebito, and anything else in numerofactura, so
                ' exactly one of the three is filled.
                If DGV3.Item(4, i).Value = "03" Then
                    NotacreditoFiscal = DGV3.Item(6, i).Value
                ElseIf DGV3.Item(4, i).Value = "02" Then
                    NotaDebitoFiscal = DGV3.Item(6, i).Value
                Else
                    invOccurFiscal = DGV3.Item(6, i).Value
                End If

                strparamas.Append("{""codigo"":""" & "" &
                              """,""descripcion"":""" &
                               "Retención a Documento" &
                              """,""numerocontrol"":""" & TextoJson(DGV3.Item(7, i).Value) &
                              """,""numerofactura"":""" & TextoJson(invOccurFiscal) &
                              """,""numerocredito"":""" & TextoJson(NotacreditoFiscal) &
                              """,""numerodebito"":""" & TextoJson(NotaDebitoFiscal) &
                              """,""relacionado"":""" & "" &
                              """,""fecha"":""" & FechaFormatedYMD(DGV3.Item(2, i).Value) &
                              """,""total"":" & PrepararMontosDBLparaDB(TotalSTR) &
                              ",""exento"":" & PrepararMontosDBLparaDB(MontoExentoSTR) &
                              ",""base"":" & PrepararMontosDBLparaDB(BaseStr) &
                              ",""sustraendopn"":" & PrepararMontosDBLparaDB(SustraendoPn) &
                              ",""alicuota"":" & PrepararMontosDBLparaDB(AlicuotaStr) &
                              ",""impuesto"":" & PrepararMontosDBLparaDB(impuestoRetenido) &
                              ",""porcentaje"":" & PrepararMontosDBLparaDB(PorcentSTR) &
                              ",""montoretenido"":" & PrepararMontosDBLparaDB(MontoRetenido) & "}")

            End If

        Next
        ' Closes the row array and then the root object opened in the header.
        strparamas.Append("]")
        strparamas.Append("}")

        Dim strSMS As String = ""
        If EnviarSmsconFct = 1 Then strSMS = """sendsms"":""" _
                          & EnviarSmsconFct & ""","

        Dim AnularInvoiceUrl As String = ObtenerIPaction(4)

        Dim strdatos As String = PostComProcesar(AnularInvoiceUrl, strparamas.ToString, "Bearer " & NovaToken)

        If AdministraResultadoCL(strdatos) Then

            resultError = "201|" & LocalAnswer

        Else
            resultError = "199|" & LocalAnswer

        End If
        Return resultError

    End Function
    ''' <summary>
    ''' Issues a new fiscal document (invoice, credit or debit note, delivery note or dispatch
    ''' guide): it reserves the next internal number, builds the header, payment methods and item
    ''' lines as JSON, and posts them to the facturacion endpoint. If the service does not confirm,
    ''' the reserved number is released. Returns "201|" or "199|" plus LocalAnswer.
    ''' </summary>
    Friend Function ProcesaInvoice(ByVal Idtipoc As Short,
                                   ByVal Nrft As String,
                                   ByVal NrofctAfectada As String,
                                   ByVal det_Pago As String,
                                   ByVal Nserie As String,
                                   ByVal Obji As Object,
                                   ByVal MontoTotalPropio As Double,
                                   ByVal MontoTotalThirds As Double,
                                   ByVal Nsubtotal As Double,
                                   ByVal prdes As Double,
                                   ByVal Tot_Desc As Double,
                                   ByVal prRec As Double,
                                   ByVal Tot_Recargo As Double,
                                   ByVal Cond_pago As Boolean,
                                   ByVal clinti As String,
                                   ByVal cii As String,
                                   ByVal Ndireccione As String,
                                   ByVal Ntelefcliente As String,
                                   ByVal Nemail As String,
                                   ByVal clintiTerceros As String,
                                   ByVal ciiTerceros As String,
                                   ByVal FechaEmite As String,
                                   ByVal FechaVence As String,
                                   ByVal vendedor As String,
                                   ByVal Transporte As String,
                                   ByVal CajasBul As String,
                                   ByVal MontosPagados As Double(),
                                   ByVal MontosPagadosDet As String(),
                                   ByVal Mipago1 As Double,
                                   ByVal MensajeNuevo As String,
                                   ByVal PedNum As Integer,
                                   ByVal BasesImpo As Double(),
                                   ByVal TaxAmount As Double(),
                                   ByVal BasesImpoThrids As Double(),
                                   ByVal TaxAmountThirds As Double(),
                                   ByVal NroCtrlDev As String,
                                   ByVal NmontoIGTF As Double,
                                   ByVal NtipoMOnedaX As String,
                                   ByVal ntasaCambioMoneda As Double) As String

        ' Any Nrft other than "0" returns here, so every later branch runs with Nrft equal to "0".
        If Nrft <> "0" Then Return "199|Reimpresión No valida para este documento"

        Dim Resultado As String = "Error de proceso de facturación al recuperar el numero de Documento"
        If NovaToken = "" Then AbrirConfLocal()

        Dim tipoCustomer As Byte = GetTipoCedulaCustomer(cii)
        Dim UserCed As String = cii
        If UserCed <> "" AndAlso Not IsNumeric(UserCed.Substring(0, 1)) Then UserCed = UserCed.Substring(1, (UserCed.Length - 1))

        Dim NFiscofiscal As String = ""
        Dim nCredFscal As String = ""
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim NCextraStr As String = ""
        ' The seller note is added only for names longer than two characters and is cut to 30
        ' characters including the "Vend: " prefix, so "Ana" gives "Vend: Ana".
        If vendedor.Length > 2 Then NCextraStr = TextoJson(Left("Vend: " & vendedor, 30))

        Dim ComproCode As Byte
        ' Each type reserves its next number through AumentarNumbers with its own letter (b, c, q,
        ' d, a) into a shared counter, and the same letter is passed to DisminuirNumbers on
        ' failure. A reservation of 0 returns the plain Resultado text, which has no "code|"
        ' prefix.
        If Idtipoc = 1 Then 'nota de credito
            ComproCode = 3

            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("b")
                ' Only credit and debit notes fill the related document number sent as
                ' "relacionado".
                nCredFscal = NroCtrlDev
                If NCreditoGeneral = 0 Then Return Resultado
            Else
                NCreditoGeneral = Nrft
            End If
            NFiscofiscal = NCreditoGeneral

        ElseIf Idtipoc = 2 Then 'nota de debito
            ComproCode = 2 'nota de debito

            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c")
                nCredFscal = NroCtrlDev
                If NDebitogeneral = 0 Then Return Resultado
            Else
                NDebitogeneral = Nrft
            End If
            NFiscofiscal = NDebitogeneral

        ElseIf Idtipoc = 3 Then 'Notas de entregas
            ComproCode = 4

            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("q")
                If NNotadeEntrega = 0 Then Return Resultado
            Else
                NNotadeEntrega = Nrft
            End If
            NFiscofiscal = NNotadeEntrega

        ElseIf Idtipoc = 4 Then 'Guia de despachos fiscales
            ComproCode = 5 'guia de despachos fiscales

            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d")
                If NGuiaDespacho = 0 Then Return Resultado
            Else
                NGuiaDespacho = Nrft
            End If
            NFiscofiscal = NGuiaDespacho

        Else 'factura
            ComproCode = 1

            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a")
                If NFacturaGeneral = "0" Then Return Resultado
            Else
                NFacturaGeneral = Nrft
            End If

            NFiscofiscal = NFacturaGeneral

        End If
        ' A numeric document number is padded to eight digits, so 123 is sent as "00000123".
        If IsNumeric(NFiscofiscal) Then NFiscofiscal = Format(Val(NFiscofiscal), "00000000")


        ' Monex1 gives currency type 2 and Monex2 type 3, both rounding the subtotal to 4
        ' decimals; any other currency gives type 1 with 2 decimals.
        Dim montodecimales As Integer = 2
        Dim TipomonedaInt As Integer = 1
        If NtipoMOnedaX = Monex1.ToString Then
            TipomonedaInt = 2
            montodecimales = 4

        ElseIf NtipoMOnedaX = Monex2.ToString Then
            TipomonedaInt = 3
            montodecimales = 4

        End If

        If TipomonedaInt = 1 Then
            ' This text goes into the observation as written, not through TextoJson, so the
            ' service receives the JSON escape \r followed by the characters of "-&gt;".
            Dim auxmessaje As String = "\r -&gt;"
            ' The separator is added only after a seller note.
            If NCextraStr = "" Then auxmessaje = ""
            NCextraStr = NCextraStr & auxmessaje & ColetillaTasaCambioFiscal(MontoTotalPropio + MontoTotalThirds, 0)
        End If

        Dim resultError As String = "199|Error no Identificado"
        ' Applied as a percentage to NmontoIGTF: a base of 100 gives 3. The same value is sent as
        ' tasaigtf and the tax is added to the header total.
        Dim Montoigtf As Double = 3
        Dim MontoImpuestos As Double = NmontoIGTF * Montoigtf / 100

        Dim strparamas As New Text.StringBuilder

        Dim strItem As New Text.StringBuilder
        Dim strFormasPago As New Text.StringBuilder
        Dim strItem_Recargo As New Text.StringBuilder
        strItem.Length = 0
        strFormasPago.Length = 0
        strItem_Recargo.Length = 0
        Dim oPRH As New Prod_listados
        Dim totaldescuentosTotalProd As Double = 0
        Dim Auxcomas As Boolean = False
        ' Cash payment writes a single entry for the full MontoTotalPropio. Otherwise each
        ' MontosPagados slot above zero becomes one entry, mapped to payment-method indexes 0→1,
        ' 1→2, 2→3, 3→4, 4→10, 5→6, 6→5, 7→7, 9→4, 10→10. Slot 8 is never sent, so both arrays
        ' need at least 11 elements and non-null detail strings for the slots used.
        If Cond_pago Then
            ' Auxcomas is still False here, so this first entry never gets a leading comma; later
            ' entries use the flag to add exactly one comma before themselves.
            If Auxcomas Then strFormasPago.Append(",")
            strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(0) _
                                     & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """}")

            Auxcomas = True
        Else

            If MontosPagados(0) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(1) _
                                 & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(0), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If
            If MontosPagados(1) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim bi As String = ""
                ' The detail is appended in parentheses only when it is longer than one character.
                If MontosPagadosDet(1).Length > 1 Then bi = " (" & TextoJson(MontosPagadosDet(1)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(2) & bi _
                                 & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(1), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If
            If MontosPagados(2) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim pi As String = ""
                If MontosPagadosDet(2).Length > 1 Then pi = " (" & TextoJson(MontosPagadosDet(2)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(3) & pi _
                                 & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(2), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If
            If MontosPagados(3) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim ti As String = ""
                If MontosPagadosDet(3).Length > 1 Then ti = " (" & TextoJson(MontosPagadosDet(3)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(4) & ti _
                                 & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(3), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If

            If MontosPagados(4) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim iba1 As String = ""
                If MontosPagadosDet(4).Length > 1 Then iba1 = " (" & TextoJson(MontosPagadosDet(4)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(10) & iba1 _
                            & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(4), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If
            If MontosPagados(5) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim Zel As String = ""
                If MontosPagadosDet(5).Length > 1 Then Zel = " (" & TextoJson(MontosPagadosDet(5)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(6) & Zel _
                      & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(5), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If

            If MontosPagados(6) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim Split As String = ""
                If MontosPagadosDet(6).Length > 1 Then Split = " (" & TextoJson(MontosPagadosDet(6)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(5) & Split _
                    & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(6), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If

            If MontosPagados(7) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim ipo As String = ""
                If MontosPagadosDet(7).Length > 1 Then ipo = " (" & TextoJson(MontosPagadosDet(7)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(7) & ipo _
                     & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(7), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If

            If MontosPagados(9) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim MiBank As String = ""
                If MontosPagadosDet(9).Length > 1 Then MiBank = " (" & TextoJson(MontosPagadosDet(9)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(4) & MiBank _
                     & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(9), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If
            If MontosPagados(10) > 0 Then
                If Auxcomas Then strFormasPago.Append(",")
                Dim Banplus As String = ""
                If MontosPagadosDet(10).Length > 1 Then Banplus = " (" & TextoJson(MontosPagadosDet(10)) & ")"
                strFormasPago.Append("{""forma"":""" & oPRH.DevCategoriaMedioPagoSTR(10) & Banplus _
                         & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(10), NtipoMOnedaX)) & """}")
                Auxcomas = True
            End If

        End If
        Dim DGV3 As DataGridView = Obji
        ' Column 0 is the quantity, 1 the code, 2 the description, 3 the unit price, 5 the tax
        ' code passed to DevTaxNowValorDbl, and 16 an included-tax rate.
        For i As Integer = 0 To DGV3.Rows.Count - 1
            If i > 0 Then strItem.Append(",")

            Dim tasaItem As Double = DevTaxNowValorDbl(DGV3.Item(5, i).Value)
            Dim IVaInTo As Double = 0
            ' For these two TipoSeletcPos values the included rate is forced to 0; for others it
            ' is read only when column 16 is numeric and otherwise stays 0.
            If TipoSeletcPos = 3 Or TipoSeletcPos = 7 Then
                IVaInTo = 0
            Else
                If IsNumeric(DGV3.Item(16, i).Value) Then IVaInTo = DGV3.Item(16, i).Value 'tasa de impuesto restaurant
            End If

            Dim ncant As Double = My_Formati(DGV3.Item(0, i).Value, 3)
            Dim npreci As Double = My_Formati(DGV3.Item(3, i).Value, decTot)
            Dim tmontoxcant As Double = My_Formati(npreci * ncant, decTot)

            ' Any included tax is taken as a plain percentage of the gross line amount and removed
            ' from it to form the base.
            Dim montoiva As Double = My_Formati(tmontoxcant * IVaInTo / 100, decTot)
            Dim ObaseImponble As Double = My_Formati(tmontoxcant - montoiva, decTot)

            Dim descuentoItAux As Double = My_Formati(ObaseImponble * prdes / 100, decTot)
            Dim recargoAux As Double = My_Formati(ObaseImponble * prRec / 100, decTot)
            ' The discount is subtracted from the base and the surcharge is added to it.
            ObaseImponble = My_Formati(ObaseImponble - descuentoItAux + recargoAux, decTot)
            ' The descuento sent per item is included tax plus discount minus surcharge, not the
            ' discount alone.
            Dim Montototaldesct As Double = My_Formati(montoiva + descuentoItAux - recargoAux, decTot)

            ' The summed discounts are later subtracted from Nsubtotal for the header subtotal.
            totaldescuentosTotalProd = totaldescuentosTotalProd + descuentoItAux + 0


            Dim retencionbi As Double = 0
            Dim staxexento As String = "true"
            ' An item rate of 0 sends exento "true" with zero tax.
            If tasaItem > 0 Then
                retencionbi = My_Formati(ObaseImponble * tasaItem / 100, decTot)
                staxexento = "false"
            End If

            Dim comment As String = ""

            If TipoSeletcPos = 3 Or TipoSeletcPos = 7 Then
            Else
            End If

            ' Code and description go through ReemP instead of TextoJson; money values are
            ' converted with LTmonedaCH, while the quantity and rate are sent unconverted.
            strItem.Append("{""codigo"":""" & ReemP(DGV3.Item(1, i).Value) &
                     """,""descripcion"":""" & ReemP(DGV3.Item(2, i).Value) &
                     """,""comentario"":""" & comment &
                     """,""precio"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, npreci, NtipoMOnedaX)) &
                     """,""cantidad"":""" & PrepararMontosDBLparaDB(ncant) &
                     """,""tasa"":""" & tasaItem &
                     """,""impuesto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, retencionbi, NtipoMOnedaX)) &
                     """,""descuento"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Montototaldesct, NtipoMOnedaX)) &
                     """,""exento"":""" & staxexento &
             """,""monto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, ObaseImponble, NtipoMOnedaX)) & """}")

        Next
        ' For these two TipoSeletcPos values with a positive Tot_Recargo, an exempt service line
        ' of quantity 1 priced at Tot_Recargo is appended after the product items, joined with a
        ' comma.
        If TipoSeletcPos = 3 Or TipoSeletcPos = 7 Then 'para anadir sevicio 10% Restauranes
            If Tot_Recargo > 0 Then
                strItem_Recargo.Append("{""codigo"":""" & "servicio" &
                                     """,""descripcion"":""" & ReemP("SERVICIO " & prRec & " ") &
                                     """,""comentario"":""" & "Servicios Restaurantes" &
                                     """,""precio"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Tot_Recargo, NtipoMOnedaX)) &
                                     """,""cantidad"":""" & "1" &
                                     """,""tasa"":""" & "0.00" &
                                     """,""impuesto"":""" & "0.00" &
                                     """,""descuento"":""" & "0.00" &
                                     """,""exento"":""" & "true" &
                                     """,""monto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Tot_Recargo, NtipoMOnedaX)) & """}")
                strItem.Append("," & strItem_Recargo.ToString)
            End If

        End If
        Dim strSMS As String = ""
        ' The text carries its own trailing comma because it is inserted between "sendmail" and
        ' "relacionado" in the header.
        If EnviarSmsconFct = 1 Then strSMS = """sendsms"":""" _
                          & EnviarSmsconFct & ""","

        ' Header totals come from BasesImpo rather than the item rows: indexes 0 to 2 are taxed at
        ' Iva1 to Iva3, and 3 and 4 are summed as exempt. Example: bases {100,0,0,20,0}, Iva1 16
        ' and an IGTF base of 50 give tax 16, IGTF 1.5 and total 137.5.
        Dim Nbi As Double = BasesImpo(0) + BasesImpo(1) + BasesImpo(2)
        Dim Niva1 As Double = BasesImpo(0) * Iva1 / 100
        Dim Niva2 As Double = BasesImpo(1) * Iva2 / 100
        Dim Niva3 As Double = BasesImpo(2) * Iva3 / 100
        Dim Monex As Double = BasesImpo(4) + BasesImpo(3)
        Dim Montotot As Double = Monex + Nbi + Niva1 + Niva2 + Niva3 + MontoImpuestos

        strparamas.Length = 0
        ' Here every amount and code is a quoted JSON string; the branch name is cut to 10
        ' characters, the address to 500, and the exchange rate is formatted to 4 decimals.
        strparamas.Append("{""rif"":""" & TextoJson(RifEmisor) & """," &
                          """trackingid"":""" & PedNum &
                          """,""nombrecliente"":""" & TextoJson(clinti) &
                          """,""rifcedulacliente"":""" & TextoJson(UserCed) &
                          """,""emailcliente"":""" & TextoJson(Nemail) &
                          """,""idtipocedulacliente"":""" & tipoCustomer &
                          """,""idtipodocumento"":""" & ComproCode &
                          """,""direccioncliente"":""" & TextoJson(Ndireccione) &
                          """,""telefonocliente"":""" & TextoJson(Ntelefcliente) &
                          """,""subtotal"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(ntasaCambioMoneda, Nsubtotal - totaldescuentosTotalProd, NtipoMOnedaX), montodecimales)) &
                          """,""exento"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Monex, NtipoMOnedaX)) &
                          """,""tasag"":""" & PrepararMontosDBLparaDB(Iva1) &
                          """,""baseg"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) &
                          """,""impuestog"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Niva1, NtipoMOnedaX)) &
                          """,""tasar"":""" & PrepararMontosDBLparaDB(Iva2) &
                          """,""baser"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) &
                          """,""impuestor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Niva2, NtipoMOnedaX)) &
                          """,""tasaa"":""" & PrepararMontosDBLparaDB(Iva3) &
                          """,""basea"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) &
                          """,""impuestoa"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Niva3, NtipoMOnedaX)) &
                          """,""tasaigtf"":""" & PrepararMontosDBLparaDB(Montoigtf) &
                          """,""baseigtf"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) &
                          """,""impuestoigtf"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoImpuestos, NtipoMOnedaX)) &
                          """,""total"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Montotot, NtipoMOnedaX)) &
                          """,""sendmail"":""" & EnviarEmailconFct &
                          """," & strSMS &
                          """relacionado"":""" & TextoJson(nCredFscal) &
                          """,""sucursal"":""" & TextoJson(Left(nombreSucursal, 10)) &
                          """,""direccionsucursal"":""" & TextoJson(Left(direccSucursal, 500)) &
                          """,""numerointerno"":""" & TextoJson(NFiscofiscal) &
                          """,""tasacambio"":""" & PrepararMontosDBLparaDB(My_Formati(ntasaCambioMoneda, 4)) &
                          """,""tipomoneda"":""" & TipomonedaInt &
                          """,""observacion"":""" & NCextraStr &
                          """,""cuerpofactura"":[" & strItem.ToString _
                                                & "],""formasdepago"":[" & strFormasPago.ToString & "]}")
        Dim AnularInvoiceUrl As String = ObtenerIPaction(0)

        Dim strdatos As String = PostComProcesar(AnularInvoiceUrl, strparamas.ToString, "Bearer " & NovaToken)

        ' Success keeps the reserved number consumed. Any failure, including a service reply whose
        ' first field is not true, returns the number through DisminuirNumbers with the same
        ' letter used to reserve it.
        If AdministraResultadoCL(strdatos) Then

            resultError = "201|" & LocalAnswer

        Else
            resultError = "199|" & LocalAnswer
            If Idtipoc = 1 Then
                If Nrft = "0" Then DisminuirNumbers("b")

            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then DisminuirNumbers("c")

            ElseIf Idtipoc = 3 Then
                If Nrft = "0" Then DisminuirNumbers("q")

            ElseIf Idtipoc = 4 Then
                If Nrft = "0" Then DisminuirNumbers("d")

            Else
                If Nrft = "0" Then DisminuirNumbers("a")
            End If

        End If

        Return resultError

    End Function

End Class
