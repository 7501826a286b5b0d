' Builds JSON requests for a remote digital-invoicing REST service, posts them with a bearer token
' and turns the replies into pipe-delimited status strings for the caller. Settings (token, issuer
' tax id, branch data, base URL, send options) come from a local file through AbrirConfLocal,
' which the public entry points call lazily while the token field is still empty. ProcesaInvoice
' reserves the next local document number, assembles payment and item lines and posts to the
' "facturacion" endpoint, undoing the number reservation when the reply is not a success.
' AnularInvoice and EnviarEmailInvoice post smaller bodies to "anulacion" and "email". Every post
' goes through PostComProcesar, whose "code|body" text AdministraResultadoNovus parses into the
' shared LocalAnswer field that callers read straight afterwards.
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Directory
Imports System.Security.Cryptography
Imports System.Net
Imports System.Text
Imports System.Web

Public Class FctDig_Novus
    '<- Variables de proceso para facturación digital servicio SENIAT ->
    Private RifEmisor As String
    ''' <summary>
    ''' Stays empty until AbrirConfLocal loads it, and callers compare it with "" to decide whether
    ''' settings must still be read.
    ''' </summary>
    Private NovaToken As String
    ''' <summary>
    ''' Base address of the service; ObtenerIPaction appends endpoint names to it with no separator,
    ''' and CheckConexionNovus requests it as is.
    ''' </summary>
    Private UrlLink As String
    ''' <summary>
    ''' Only handed out through GetLinkDefault; the working address in UrlLink comes from the
    ''' settings file instead.
    ''' </summary>
    Private LlinkkDefault As String = "https://api-test.novusfactura.net/"
    ''' <summary>
    ''' 1 when the stored option text is exactly "Enviar Email al cliente", else 0; it is sent as
    ''' the "sendmail" value of each new document.
    ''' </summary>
    Private EnviarEmailconFct As Byte
    Private ItemsDeatails As Boolean
    Private nombreSucursal As String
    Private direccSucursal As String
    ''' <summary>
    ''' Holds the parsed answer of the latest request; AdministraResultadoNovus overwrites it on
    ''' every call, so the posting methods read it right after each call.
    ''' </summary>
    Private LocalAnswer As String = ""

    ''' <summary>
    ''' Online means a GET to the base address returns status 200 with exactly the expected body
    ''' text. Any other completed reply shows a warning box, while a request that throws (no
    ''' network, or an error status, which makes GetResponse raise) returns False without a message.
    ''' </summary>
    Friend Function CheckConexionNovus() As Boolean
        Dim altm As New System.Text.StringBuilder
        altm.Clear()
        ' UrlLink must already be loaded, since this method does not call AbrirConfLocal itself.
        Dim httprequestx As WebRequest = WebRequest.Create(UrlLink)
        httprequestx.Method = "GET"
        httprequestx.ContentType = "application/x-www-form-urlencoded"
        Dim EstaEnlinea As Boolean = False
        Dim descPopup As String = "No hay conexión con la plataforma de NOVUS, verifique su conexión a internet o comuniquese con el proveedor del servicio"
        ' Stays 1 unless both the status and the body match, which is what triggers the warning
        ' below.
        Dim nerrWS As Byte = 1
        Try
            Dim NewResponse As WebResponse = httprequestx.GetResponse()
            Dim nwResp As Integer = DirectCast(NewResponse, HttpWebResponse).StatusCode
            If nwResp = 200 Then
                Dim reader1 As New StreamReader(NewResponse.GetResponseStream())
                Dim sresponder As String = reader1.ReadToEnd()
                If sresponder = "API Trabajando OK!" Then
                    EstaEnlinea = True
                    nerrWS = 0
                End If
            End If
            If nerrWS = 1 Then
                MessageBox.Show(descPopup, "Error en respuesta de la plataforma NOVUS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return EstaEnlinea
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Asks the service to void a document identified by NroControl. The result is "201|" or "199|"
    ''' followed by LocalAnswer, which itself starts with "true" or "199", so a failure looks like
    ''' "199|199|text|...".
    ''' </summary>
    Friend Function AnularInvoice(ByVal Idtipoc As Short, ByVal NroFactura As String, ByVal NroControl As String, ByVal Observaciones As String) As String
        Dim resultsT As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        ' Settings are loaded on first use; if the file is missing the token stays empty and the
        ' request carries only "Bearer ".
        If NovaToken = "" Then
            AbrirConfLocal()
        End If
        Dim nerrWS As Byte = 1
        Dim ObtnumDoc As String = NroControl
        ' The local type codes 1 to 4 become the service's 3, 2, 4 and 5; any other value means an
        ' invoice, type 1.
        Dim TipoDocumentoNew As Byte = 1 'Factura
        ' Types 1 to 4 map as in ProcesaInvoice.
        If Idtipoc = 1 Then
            TipoDocumentoNew = 3 'Nota de Crédito 
        ElseIf Idtipoc = 2 Then
            TipoDocumentoNew = 2 'Debito
        ElseIf Idtipoc = 3 Then
            TipoDocumentoNew = 4 'Nota entrega
        ElseIf Idtipoc = 4 Then
            TipoDocumentoNew = 5 'Guia
        Else
            TipoDocumentoNew = 1 'Factura
        End If

        Dim resultsWS As String = "199|Error no Identificado"
        Dim altm As New System.Text.StringBuilder
        altm.Clear()
        ' Typed text goes through JsonTexto, so quotes and backslashes stay inside their value.
        altm.Append("{""idtipodocumento"":""" & TipoDocumentoNew & """,""numerodocumento"":""" & ObtnumDoc & """,""observacion"":""" & JsonTexto(Observaciones) & """,""rif"":""" & JsonTexto(RifEmisor) & """}")

        ' Option 1 selects the "anulacion" endpoint.
        Dim linkAction As String = ObtenerIPaction(1)
        Dim rescall As String = PostComProcesar(linkAction, altm.ToString, "Bearer " & NovaToken)
        If AdministraResultadoNovus(rescall) Then
            resultsWS = "201|" & LocalAnswer
        Else
            resultsWS = "199|" & LocalAnswer
        End If
        Return resultsWS
    End Function

    ''' <summary>
    ''' Asks the service to resend a document by email to emailstr; the result has the same
    ''' "201|"/"199|" plus LocalAnswer form as AnularInvoice.
    ''' </summary>
    Friend Function EnviarEmailInvoice(ByVal NroControl As String, ByVal emailstr As String) As String
        Dim resultsWS As String = "199|Error no Identificado"
        If NovaToken = "" Then : AbrirConfLocal() : End If
        Dim altm As New System.Text.StringBuilder
        altm.Clear()
        ' The document number goes in as given, while the issuer id and address pass through
        ' JsonTexto.
        altm.Append("{""numerodocumento"":""" & NroControl & """,""rif"":""" & JsonTexto(RifEmisor) & """,""email"":""" & JsonTexto(emailstr) & """}")

        Dim linkAction As String = ObtenerIPaction(2)
        Dim rescall As String = PostComProcesar(linkAction, altm.ToString, "Bearer " & NovaToken)
        If AdministraResultadoNovus(rescall) Then
            resultsWS = "201|" & LocalAnswer
        Else
            resultsWS = "199|" & LocalAnswer
        End If
        Return resultsWS
    End Function

    ''' <summary>
    ''' Parses "code|json" text into LocalAnswer as nine pipe-separated parts and returns True only
    ''' for code 201 whose first JSON field has the value true. For example
    ''' "201|{"a":true,"b":"X",...}" gives LocalAnswer "true|X|..." and True. Empty input returns
    ''' False with the default answer and no message.
    ''' </summary>
    Friend Function AdministraResultadoNovus(ByVal errltexto As String) As Boolean
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then
            Return False
        Else
            ' Appending a pipe guarantees index 1 exists even when the text has no separator;
            ' anything after a second pipe in the body is dropped.
            Dim mArraySTR() = Split(errltexto & "|", "|")
            ' Braces are removed and the body is split on commas, so each slot holds one
            ' "key":value pair; the eight extra commas guarantee slots 0 to 7 exist for short
            ' bodies. A comma inside a value splits it across two slots and shifts the later ones.
            Dim mArrayParam() = Split(Replace(Replace(mArraySTR(1) & StrDup(8, ","), "{", ""), "}", ""), ",")
            Dim ProtecFinal As Boolean = True
            If mArraySTR(0) = "201" Then
                ' DevStrSecond with 1 takes the text after the first colon of a pair, and quotes
                ' are then stripped, so "a":true gives true.
                Dim ItemRes = Replace(DevStrSecond(mArrayParam(0), 1), """", "")
                If ItemRes = "true" Then
                    ' Slot 2 uses piece 2, the text after a second colon: "k":"a:b" yields b,
                    ' while a value with no colon yields an empty part. The ninth part is always
                    ' 0.
                    LocalAnswer = ItemRes & "|" & Replace(DevStrSecond(mArrayParam(1), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(2), 2), """", "") & "|" & Replace(DevStrSecond(mArrayParam(3), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(4), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(5), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(6), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(7), 1), """", "") & "|0"
                    ProtecFinal = False
                    Return True
                End If
            End If
            ' Reached for any non-201 code or a first value other than true; the parts keep the
            ' same layout but start with 199.
            If ProtecFinal = True Then
                LocalAnswer = "199|" & Replace(DevStrSecond(mArrayParam(1), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(2), 2), """", "") & "|" & Replace(DevStrSecond(mArrayParam(3), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(4), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(5), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(6), 1), """", "") & "|" & Replace(DevStrSecond(mArrayParam(7), 1), """", "") & "|0"
                ' The popup shows slot 3 with the word "message", quotes removed and colons turned
                ' into spaces, so "message":"Bad" reads "Error  Bad".
                MsgBox("Error " & Replace(Replace(Replace(mArrayParam(3), "message", ""), """", ""), ":", " "), MsgBoxStyle.Exclamation, "Resultado con Errores")
                Return False
            Else

            End If
        End If
    End Function

    Friend Function GetLinkDefault() As String
        Return LlinkkDefault
    End Function

    ''' <summary>
    ''' Returns the settings file's text with all lines joined without separators, or "" when the
    ''' file is missing or reading fails. The path is built from RutaMain and EmpFolder.
    ''' </summary>
    Function OpenConfDfacture() As String
        Dim laCNfigFile As Object = RutaMain.ToString & EmpFolder & "Servicios\confNovusL_Key.dll"
        Try
            If Not My.Computer.FileSystem.FileExists(laCNfigFile) Then
                Return ""
            End If
            Dim totalX As String = ""
            ' Uses VB file number 1, the same number Save_ConfDfacture and AbrirConfLocal's error
            ' path close, so no other file may be open on that number during the call.
            FileOpen(1, laCNfigFile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(1)
                totalX += LineInput(1)
            Loop
            FileClose(1)
            Return totalX
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Replaces the whole settings file with toprint plus a line ending and reports False if
    ''' opening or writing fails.
    ''' </summary>
    Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim laCNfigFile As Object = RutaMain.ToString & EmpFolder & "Servicios\confNovusL_Key.dll"
        Try
            FileOpen(1, laCNfigFile, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the labels and option lists of the Fact_digi_config form. The option texts added here
    ''' must stay identical to the strings AbrirConfLocal compares against, or the stored choices
    ''' read as off.
    ''' </summary>
    Friend Sub ListarConfOptions()
        Fact_digi_config.Lbldet1.Text = "Token Empresarial"
        Fact_digi_config.Lbldet2.Text = IDpais.ToString & " Empresarial"
        Fact_digi_config.Lbldet3.Text = "Nombre Sucursal"
        Fact_digi_config.Lbldet3Ext.Text = "Dirección Sucursal"
        Fact_digi_config.Lbldet4Ext.Text = "URL del Servicio"
        Fact_digi_config.Lbldet4.Text = "Opciones de Envío"

        Fact_digi_config.CmbM1.Items.Clear()
        Fact_digi_config.CmbM1.Items.Add("Enviar Email al cliente")
        Fact_digi_config.CmbM1.Items.Add("No Enviar Email al cliente")
        Fact_digi_config.Lbldet5.Text = "Detalle de Items"
        Fact_digi_config.CmbM2.Items.Clear()
        Fact_digi_config.CmbM2.Items.Add("Enviar Items del documento")
        Fact_digi_config.CmbM2.Items.Add("No Enviar Items del documento")
        Fact_digi_config.Lbldet6.Text = "No definido"
        Fact_digi_config.CmbM3.Items.Clear()
        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()
    End Sub

    ''' <summary>
    ''' Splits alm on colons and returns piece nint; "a:b" with 1 gives "b", and "a" with 1 gives ""
    ''' because of the appended colon. An index past the end also returns "".
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String
        Dim Marray() = Split(alm & ":", ":")
        Try
            Return Marray(nint)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 1 selects "anulacion", 2 selects "email", and 0 or any other value selects "facturacion".
    ''' </summary>
    Private Function ObtenerIPaction(ByVal Noption As Byte) As String
        '0 Ingresar Factura 1 AnularFactura 2 reenviar el email de la factura
        Dim resultNuevo As String = "facturacion"
        Select Case Noption
            Case 1 '1 AnularFactura
                resultNuevo = "anulacion"
            Case 2 '2 reenviar el email de la factura
                resultNuevo = "email"
            Case Else '0 Ingresar Factura
                resultNuevo = "facturacion"
        End Select
        Return UrlLink & resultNuevo
    End Function

    ''' <summary>
    ''' Posts paramSTR as UTF-8 JSON and returns "201|body" for status 200, "code|body" for other
    ''' statuses that complete, and "199|" with the VB error number and text when anything throws.
    ''' Error statuses raise inside GetResponse, so they arrive through the Catch.
    ''' </summary>
    Private Function PostComProcesar(ByVal laadressStr As String, ByVal paramSTR As String, ByVal TokenBearer As String) As String
        Dim urlToPost As String = laadressStr
        Dim httprequestx As WebRequest = WebRequest.Create(urlToPost)
        httprequestx.Method = "POST"
        httprequestx.ContentType = "application/json"
        ' Callers always pass "Bearer " plus the token, so the header is added even when the token
        ' is empty.
        If TokenBearer <> "" Then
            httprequestx.Headers.Add("Authorization", TokenBearer)
        End If
        Dim encoding As New UTF8Encoding()
        Dim postByteArray() As Byte = (encoding.GetBytes(paramSTR))
        Try
            Using postStream As Stream = httprequestx.GetRequestStream()
                postStream.Write(postByteArray, 0, postByteArray.Length)
            End Using
            ' Hacer el llamado al servicio REST - Capturar la respuesta del server.
            Dim NewResponse As WebResponse = httprequestx.GetResponse()
            Dim Respuesta As String = "Ninguna"
            Dim hndStatusCode As Integer = DirectCast(NewResponse, HttpWebResponse).StatusCode
            Dim reader1 As New StreamReader(NewResponse.GetResponseStream())
            Dim sresponder As String = reader1.ReadToEnd()
            Respuesta = sresponder
            If hndStatusCode = 200 Then
                Respuesta = "201|" & sresponder
            Else
                Respuesta = hndStatusCode & "|" & sresponder
            End If
            Return Respuesta
        Catch ex As Exception
            Return "199|" & Err.Number & " " & Err.Description()
        End Try
    End Function


    ''' <summary>
    ''' Splits the settings text on "||" into fields: 0 token, 1 issuer id, 2 branch name, 3 email
    ''' option, 4 item option, 18 branch address and 19 base address. It returns True once all are
    ''' read.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            Dim mArraySTR() = Split(OpenConfDfacture, "||")
            ' Fewer than 9 parts returns False before anything is set. Between 9 and 19 parts
            ' passes this test but raises on index 18, so the Catch returns False with token,
            ' issuer id and branch name already assigned.
            If UBound(mArraySTR) < 8 Then
                Return False
            End If
            NovaToken = mArraySTR(0)
            RifEmisor = mArraySTR(1)
            nombreSucursal = mArraySTR(2)
            direccSucursal = mArraySTR(18)
            UrlLink = mArraySTR(19)
            EnviarEmailconFct = 0
            ' The stored text must match the option list entries from ListarConfOptions exactly,
            ' including accents and case.
            If mArraySTR(3) = "Enviar Email al cliente" Then
                EnviarEmailconFct = 1
            End If
            ItemsDeatails = False
            If mArraySTR(4) = "Enviar Items del documento" Then
                ItemsDeatails = True
            End If
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Classifies a customer id after removing dashes, dots and spaces. It is 1 when the first
    ''' character is a digit or the cleaned text has 9 or fewer characters. Otherwise it is 2 for a
    ''' "P" prefix and 3 for other letters. "V-12.345.678" becomes "V12345678" (9 characters) and
    ''' gives 1, "J-123456789" gives 3, "P1234567890" gives 2, and a lowercase "p" gives 3. An empty
    ''' id becomes "0" and gives 1.
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ByVal ndato As String) As Byte
        Dim Ciactforcalculos As String = ndato
        Dim LACI As String = ndato
        If LACI = "" Then
            LACI = "0"
        End If
        LACI = Replace(LACI, "-", "")
        LACI = Replace(LACI, ".", "")
        LACI = Trim(LACI)
        LACI = Replace(LACI, " ", "")
        Dim Idtipoci As Byte = 1
        If LACI <> "" Then
            Dim ValPrefixCi As String = Left(LACI, 1)
            If IsNumeric(ValPrefixCi) Then
            Else
                If LACI.Length > 9 Then
                    Idtipoci = 3
                    If ValPrefixCi = "P" Then
                        Idtipoci = 2
                    End If
                End If
            End If
        End If
        Return Idtipoci
    End Function

    ''' <summary>
    ''' Sends a new document to the service and returns "201|" or "199|" plus LocalAnswer. A new
    ''' number is reserved per document type through AumentarNumbers, and on a failed reply
    ''' DisminuirNumbers with the same letter hands that number back. The grid passed in Obji
    ''' supplies the items, and the MontosPagados arrays supply the payments.
    ''' </summary>
    Friend Function ProcesaInvoice(ByVal Idtipoc As Short, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Nserie As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String, ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NroCtrlDev As String, ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ByVal ntasaCambioMoneda As Double) As String
        ' Only "0", meaning a new document, is accepted; any other number is treated as a reprint
        ' and refused.
        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If
        Dim resultsT As String = "Error de proceso de facturación al recuperar el numero de Documento"
        If NovaToken = "" Then
            AbrirConfLocal()
        End If
        ' Computed from the raw id; cii itself is still sent unchanged as the customer id.
        Dim Idtipoci As Byte = GetTipoCedulaCustomer(cii)
        Dim ObtnumDoc As String = ""
        Dim nroControlAenviar As String = ""
        Dim TipoDocumentoNew As Byte = 1 'Factura
        ' Each type uses its own counter letter: b credit note, c debit note, q delivery note, d
        ' dispatch guide, a invoice.
        If Idtipoc = 1 Then 'Nota de Crédito -------------------------
            TipoDocumentoNew = 3 'Nota de Crédito 
            If Nrft = "0" Then
                ' A result of 0 means no number could be reserved; the method then returns the
                ' plain error text with no "199|" prefix.
                NCreditoGeneral = AumentarNumbers("b"c)
                ' Only credit and debit notes fill "relacionado" with the control number they
                ' refer to; the other types send it empty.
                nroControlAenviar = NroCtrlDev
                If NCreditoGeneral = 0 Then : Return resultsT : End If
            Else
                NCreditoGeneral = Nrft
            End If
            ObtnumDoc = NCreditoGeneral
        ElseIf Idtipoc = 2 Then 'Debito ----------------------------------
            TipoDocumentoNew = 2 'Debito
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c"c)
                nroControlAenviar = NroCtrlDev
                If NDebitogeneral = 0 Then : Return resultsT : End If
            Else
                NDebitogeneral = Nrft
            End If
            ObtnumDoc = NDebitogeneral
        ElseIf Idtipoc = 3 Then 'Nota de Entrega -------------------------
            TipoDocumentoNew = 4 'Nota entrega
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("q"c)
                If NNotadeEntrega = 0 Then : Return resultsT : End If
            Else
                NNotadeEntrega = Nrft
            End If
            ObtnumDoc = NNotadeEntrega
        ElseIf Idtipoc = 4 Then 'Guia de Despacho --------------------------------------------
            TipoDocumentoNew = 5 'Guia
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d"c)
                If NGuiaDespacho = 0 Then : Return resultsT : End If
            Else
                NGuiaDespacho = Nrft
            End If
            ObtnumDoc = NGuiaDespacho
        Else 'Factura ------------------------------------------------------------
            TipoDocumentoNew = 1 'Factura
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a"c)
                If NFacturaGeneral = "0" Then : Return resultsT : End If
            Else
                NFacturaGeneral = Nrft
            End If
            ObtnumDoc = NFacturaGeneral
        End If
        ' Numeric numbers are zero-padded to eight digits, so 1234 is sent as "00001234"; other
        ' values are sent unchanged.
        If IsNumeric(ObtnumDoc) Then
            ObtnumDoc = Format(Val(ObtnumDoc), "00000000")
        End If
        Dim DefinirDecimalesStr As Integer = 2
        Dim tipomonedaFisc As Integer = 1 'Bolivares
        ' A currency matching Monex1 is sent as type 2 and one matching Monex2 as type 3, anything
        ' else as 1. The four-decimal rounding is applied only to the subtotal.
        If NtipoMOnedaX = Monex1.ToString Then
            tipomonedaFisc = 2 'Dolares
            DefinirDecimalesStr = 4
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            tipomonedaFisc = 3 'Pesos
            DefinirDecimalesStr = 4
        End If
        Dim resultsWS As String = "199|Error no Identificado"
        Dim ststTip As String = ""
        Dim Tasaigtf As Double = 3
        ' The IGTF rate is fixed at 3 percent, so a base of 100 gives a tax of 3.
        Dim NmontoIGTFdea As Double = CDbl(NmontoIGTF * Tasaigtf / 100)

        Dim altm As New System.Text.StringBuilder
        Dim CuerpoCollection As New System.Text.StringBuilder
        Dim Cuerpomodels As New System.Text.StringBuilder
        Dim Formasdepago As New System.Text.StringBuilder
        CuerpoCollection.Length = 0
        Cuerpomodels.Length = 0
        'Pagos
        Formasdepago.Length = 0

        Dim prEPT As New Prod_listados
        Dim totalSumDsc As Double = 0
        Dim EsDeatilPayHaySelect As Boolean = False
        ' EsDeatilPayHaySelect starts False, so the first payment entry gets no leading comma and
        ' each later one gets a comma first.
        If Cond_pago = True Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Transferencia -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(0) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(1) & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(0), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Cheque -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(1) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            ' A detail text longer than one character is appended to the method name in
            ' parentheses.
            If MontosPagadosDet(1).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(1)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(2) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(1), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        If MontosPagados(2) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(2).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(2)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(3) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(2), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Debito -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(3) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(3).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(3)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(4) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(3), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'crédito -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(4) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(4).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(4)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(10) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(4), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Giftcard -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(5) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(5).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(5)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(6) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(5), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Deposito / Nosecomo lo van a mostrar por ahora solo hay la opcion efectivo-> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(6) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(6).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(6)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(5) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(6), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Puntos de lealtad -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(7) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(7).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(7)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(7) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(7), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Debito Inmediato -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(9) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(9).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(9)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(4) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(9), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Pago Movil -> forma:efectivo/cheque/cesta/debito/transferencia/crédito/deposito/otro   
        If MontosPagados(10) > 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Dim Addittionalstr As String = ""
            If MontosPagadosDet(10).Length > 1 Then
                Addittionalstr = " (" & JsonTexto(MontosPagadosDet(10)) & ")"
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(10) & Addittionalstr & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontosPagados(10), NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        ' When no payment was added, a single entry with category 0 and the full total is sent so
        ' the list is never empty.
        If Formasdepago.Length = 0 Then
            If EsDeatilPayHaySelect = True Then
                Formasdepago.Append(",")
            End If
            Formasdepago.Append("{""forma"":""" & prEPT.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """}")
            EsDeatilPayHaySelect = True
        End If
        'Detallar productos -------------------------------------------------------------------------------------------------
        Dim gridRf As System.Windows.Forms.DataGridView = CType(Obji, System.Windows.Forms.DataGridView)
        Dim iProSTR As Integer = 0
        For iProSTR = 0 To gridRf.Rows.Count - 1
            If iProSTR > 0 Then
                CuerpoCollection.Append(",")
            End If
            Dim TasaItemitem As Double = DevTaxNowValorDbl(gridRf.Item(5, iProSTR).Value)
            Dim PorcentDes As Double = 0
            If IsNumeric(gridRf.Item(16, iProSTR).Value) Then
                PorcentDes = CDbl(gridRf.Item(16, iProSTR).Value)
            End If
            ' Worked case with quantity 2, price 10, line discount 10% and global discount prdes
            ' 5%: the gross is 20, the line discount is 2 leaving 18, and the global discount is
            ' 0.9 leaving 17.1. The total discount is 2.9, and a 16% rate gives a tax of 2.736
            ' before rounding to decTot places.
            Dim cantictoit As Double = My_Formati(CDbl(gridRf.Item(0, iProSTR).Value), 3)
            Dim precioUndSTRXX As Double = My_Formati(CDbl(gridRf.Item(3, iProSTR).Value), decTot)
            Dim preciototalitemsVec As Double = My_Formati(precioUndSTRXX * cantictoit, decTot)
            Dim precDesAp As Double = My_Formati(preciototalitemsVec * PorcentDes / 100, decTot)
            Dim preciofinalitemsVec As Double = My_Formati(preciototalitemsVec - precDesAp, decTot)
            Dim precDesAp2 As Double = My_Formati(preciofinalitemsVec * prdes / 100, decTot)
            preciofinalitemsVec = My_Formati(preciofinalitemsVec - precDesAp2, decTot)
            Dim TotDscItem As Double = My_Formati(precDesAp + precDesAp2, decTot)
            ' Only the global part is summed, and it is taken off Nsubtotal for the header's
            ' "subtotal".
            totalSumDsc += precDesAp2
            Dim MntoTaxitem As Double = 0
            Dim StingexcT As String = "true"
            ' A zero rate marks the item exempt with no tax; any positive rate marks it taxed.
            If TasaItemitem > 0 Then
                MntoTaxitem = My_Formati(preciofinalitemsVec * TasaItemitem / 100, decTot)
                StingexcT = "false"
            End If
            Dim NotesItem As String = ""
            ' Code and description pass through ReemP, and every amount except quantity is
            ' converted with LTmonedaCH using the exchange rate and currency.
            CuerpoCollection.Append("{""codigo"":""" & ReemP(gridRf.Item(1, iProSTR).Value) & """,""descripcion"":""" & ReemP(gridRf.Item(2, iProSTR).Value) & """,""comentario"":""" & NotesItem & """,""precio"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, precioUndSTRXX, NtipoMOnedaX)) & """,""cantidad"":""" & PrepararMontosDBLparaDB(cantictoit) & """,""tasa"":""" & TasaItemitem & """,""impuesto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MntoTaxitem, NtipoMOnedaX)) & """,""descuento"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TotDscItem, NtipoMOnedaX)) & """,""exento"":""" & StingexcT & """,""monto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, preciofinalitemsVec, NtipoMOnedaX)) & """}")
        Next iProSTR
        ' A surcharge is added as one extra exempt item, code "servicio", quantity 1, with no tax
        ' or discount.
        If Tot_Recargo > 0 Then
            Cuerpomodels.Append("{""codigo"":""servicio"",""descripcion"":""" & ReemP("SERVICIO " & prRec & " ") & """,""comentario"":""" & "Servicios Restaurantes" & """,""precio"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Tot_Recargo, NtipoMOnedaX)) & """,""cantidad"":""" & "1" & """,""tasa"":""" & "0.00" & """,""impuesto"":""" & "0.00" & """,""descuento"":""" & "0.00" & """,""exento"":""" & "true" & """,""monto"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Tot_Recargo, NtipoMOnedaX)) & """}")
            CuerpoCollection.Append("," & Cuerpomodels.ToString)
        End If
        '--------------------------------------------------------------------------------
        altm.Clear()
        ' Header amounts come from the parameters: BasesImpo slots 0, 1 and 2 with TaxAmount slots
        ' 0 to 2 fill the g, r and a rate groups with rates Iva1 to Iva3, and slot 4 is the exempt
        ' base. The branch name is cut to 10 characters and the address to 500.
        altm.Append("{""rif"":""" & JsonTexto(RifEmisor) & """,""trackingid"":""" & PedNum & """,""nombrecliente"":""" & JsonTexto(clinti) & """,""rifcedulacliente"":""" & JsonTexto(cii) & """,""emailcliente"":""" & JsonTexto(Nemail) & """,""idtipocedulacliente"":""" & Idtipoci & """,""idtipodocumento"":""" & TipoDocumentoNew & """,""direccioncliente"":""" & JsonTexto(Ndireccione) & """,""telefonocliente"":""" & JsonTexto(Ntelefcliente) & """,""subtotal"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(ntasaCambioMoneda, Nsubtotal - totalSumDsc, NtipoMOnedaX), DefinirDecimalesStr)) & """,""exento"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(4), NtipoMOnedaX)) & """,""tasag"":""" & PrepararMontosDBLparaDB(Iva1) & """,""baseg"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) & """,""impuestog"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(0), NtipoMOnedaX)) & """,""tasar"":""" & PrepararMontosDBLparaDB(Iva2) & """,""baser"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) & """,""impuestor"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(1), NtipoMOnedaX)) & """,""tasaa"":""" & PrepararMontosDBLparaDB(Iva3) & """,""basea"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) & """,""impuestoa"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(2), NtipoMOnedaX)) & """,""tasaigtf"":""" & PrepararMontosDBLparaDB(Tasaigtf) & """,""baseigtf"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) & """,""impuestoigtf"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTFdea, NtipoMOnedaX)) & """,""total"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """,""sendmail"":""" & EnviarEmailconFct & """,""relacionado"":""" & nroControlAenviar & """,""sucursal"":""" & JsonTexto(Left(nombreSucursal, 10)) & """,""direccionsucursal"":""" & JsonTexto(Left(direccSucursal, 500)) & """,""numerointerno"":""" & ObtnumDoc & """,""tasacambio"":""" & PrepararMontosDBLparaDB(My_Formati(ntasaCambioMoneda, 4)) & """,""tipomoneda"":""" & tipomonedaFisc & """,""cuerpofactura"":[" & CuerpoCollection.ToString & "],""formasdepago"":[" & Formasdepago.ToString & "]}")
        Dim linkAction As String = ObtenerIPaction(0)
        Dim rescall As String = PostComProcesar(linkAction, altm.ToString, "Bearer " & NovaToken)
        ' Success leaves the reserved number in use; failure returns "199|" plus the parsed error
        ' and releases the number below.
        If AdministraResultadoNovus(rescall) Then
            resultsWS = "201|" & LocalAnswer
        Else
            resultsWS = "199|" & LocalAnswer
            'si hay error aqui damos para atras lo incrementado
            If Idtipoc = 1 Then 'Nota de Crédito
                If Nrft = "0" Then
                    DisminuirNumbers("b"c)
                End If
            ElseIf Idtipoc = 2 Then 'Debito
                If Nrft = "0" Then
                    DisminuirNumbers("c"c)
                End If
            ElseIf Idtipoc = 3 Then 'Nota de Entrega
                If Nrft = "0" Then
                    DisminuirNumbers("q"c)
                End If
            ElseIf Idtipoc = 4 Then 'Guia de Despacho
                If Nrft = "0" Then
                    DisminuirNumbers("d"c)
                End If
            Else 'Factura
                If Nrft = "0" Then
                    DisminuirNumbers("a"c)
                End If
            End If
        End If
        Return resultsWS
    End Function
End Class
