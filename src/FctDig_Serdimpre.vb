' Talks to a remote digital-invoicing web service over JSON and HTTP. It logs in for a bearer
' token, submits invoices, credit notes, debit notes and dispatch guides, looks up control numbers
' and series, and asks the service to email a document. Settings come from a "||"-separated local
' file read by AbrirConfLocal: user, password, series, send options and base URL. A second local
' file caches the token with its expiry, the series strong id and the template name. Most entry
' points first make sure UrlLink and UniToken are filled, build the JSON body by string
' concatenation and send it through PostComProcesar, which encodes every outcome as "status|body".
' AdministraResultadoLoc turns that outcome into LocalAnswer, and on a failed submission the
' document counter reserved with AumentarNumbers is given back with DisminuirNumbers.
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Web


Public Class FctDig_Serdimpre
    ''' <summary>
    ''' Captured from RifEmpresa once, when the instance is created, so a later change to RifEmpresa
    ''' is not seen by an existing instance.
    ''' </summary>
    Dim RifEmisor As String = RifEmpresa.ToString
    ''' <summary>
    ''' Bearer token sent with every PostComProcesar call except the login itself. An empty value
    ''' means no token is known yet, which makes the entry points call ObtenerTokenValid. It is
    ''' filled from the cache file by Open_TokenLokal or from a login answer.
    ''' </summary>
    Dim UniToken As String
    ''' <summary>
    ''' Local expiry time held as "yyyy-MM-dd HH:mm:ss" text, set 8 hours after a successful login.
    ''' PostComProcesar clears it on a 401 answer so that ValidodoXfecha reports the token as stale
    ''' and ObtenerTokenValid logs in again.
    ''' </summary>
    Dim DateExpireToken As String
    ''' <summary>
    ''' Login user, taken from field 0 of the configuration string. ObtenerTokenValid uses an empty
    ''' value as the sign that the configuration has not been loaded yet.
    ''' </summary>
    Dim UserUnidig As String
    Dim PassUniDig As String
    ''' <summary>
    ''' Strong id of the series whose name equals strongIdSeries in the login answer. It is sent as
    ''' SerieStrongId, used in the ObtenerNroControl URL, and kept as field 3 of the token cache
    ''' file.
    ''' </summary>
    Dim strongIdTemp As String
    ''' <summary>
    ''' Series number from configuration field 2, passed through Val. A configured "001" is
    ''' therefore stored as "1" and only matches a series whose name is exactly "1".
    ''' </summary>
    Dim strongIdSeries As String
    ''' <summary>
    ''' Holds the name of the last entry in the login answer's templates list. It is kept as field 4
    ''' of the token cache file.
    ''' </summary>
    Dim plantillaIdTemp As String
    Dim plantillaId As String
    ''' <summary>
    ''' 1 when configuration field 3 reads "Enviar Email al cliente", otherwise 0. The SMS flag
    ''' below follows the same rule using field 5.
    ''' </summary>
    Dim EnviarEmailconFct As Byte
    Dim EnviarSmsconFct As Byte
    ''' <summary>
    ''' True only when configuration field 4 reads "Enviar Items del documento".
    ''' </summary>
    Dim ItemsDeatails As Boolean
    ''' <summary>
    ''' Base address of the service, taken from configuration field 19. Endpoint paths such as
    ''' "user/login" are appended with no separator, so the stored value has to end with "/". An
    ''' empty value is the sign that AbrirConfLocal has not run yet.
    ''' </summary>
    Dim UrlLink As String
    Dim llinkkDefault As String = "https://qa.unidigital.global/digitalinvoice-core/"
    ''' <summary>
    ''' Pipe-separated summary of the last service answer, written by AdministraResultadoLoc and
    ''' read back by AnularInvoice, ProcesaDocInvoice and ProcesaGuiaDespacho right after they call
    ''' it.
    ''' </summary>
    Dim LocalAnswer As String = ""


    ''' <summary>
    ''' Returns True when the cached token is still within its expiry or when a fresh login
    ''' succeeds. It may therefore send a login request and rewrite the token cache file.
    ''' </summary>
    Friend Function CheckConnectionion() As Boolean
        Return ObtenerTokenValid()

    End Function
    ''' <summary>
    ''' Asks the service for the control number of a document, given its type code and number within
    ''' the series held in strongIdTemp. It returns the control number as text, or "" when the
    ''' answer is not "201", has no result.control, or cannot be parsed.
    ''' </summary>
    Friend Function ObtenerNroControl(ntipoDoc As String, ndoc As String) As String
        ' Configuration is loaded before the token step because the login URL is built from
        ' UrlLink.
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        Dim Errstr = "199|Error no Identificado"
        Dim mlinesJSONTemp = New System.Text.StringBuilder
        mlinesJSONTemp.Clear()
        If UniToken = "" Then
            ObtenerTokenValid()
        End If
        ' Blocks the calling thread for one second before every query.
        Threading.Thread.Sleep(1000)
        ' For example, strongIdTemp "s1", type "FA" and number "00000097" give UrlLink followed by
        ' "documents/serie/s1/type/FA/number/00000097/anulled/false". The request is a POST with
        ' an empty body.
        Dim LinkServcio = UrlLink & "documents/serie/" & strongIdTemp & "/type/" & ntipoDoc & "/number/" & ndoc & "/anulled/false"
        Dim anwerReceipt = PostComProcesar(LinkServcio, "", UniToken)
        Dim control As String = ""
        ' The appended "|" guarantees a second element even when the answer has no pipe. Because
        ' the split is on "|", only the body text up to any pipe inside the JSON reaches the
        ' parser.
        Dim itemsServer = Split(anwerReceipt & "|", "|")

        Try
            If itemsServer(0) = "201" Then
                Dim jsonResponseModelo = itemsServer(1)
                Dim serializer As New Script.Serialization.JavaScriptSerializer()
                Dim json As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonResponseModelo)
                If json.ContainsKey("result") Then

                    Dim result As Dictionary(Of String, Object) = json("result")
                    If result.ContainsKey("control") Then
                        ' JavaScriptSerializer yields an Integer for whole numbers in the Int32
                        ' range. A larger or non-integer value makes DirectCast throw, and the
                        ' catch returns "". Storing the Integer in a String drops any padding, so
                        ' a control of 97 comes back as "97".
                        Dim controlNumber As Integer = DirectCast(result("control"), Integer)
                        control = controlNumber
                    End If

                End If

            End If
            Return control
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Sends a GET with the given bearer token and returns the raw body only for HTTP 200. Any
    ''' other status, and any exception, gives "". Unlike PostComProcesar, it adds no status prefix.
    ''' </summary>
    Friend Function GETComProcesar(laadressStr As String, TokenBearer As String) As String


        Try
            Dim laadress As String = laadressStr
            Dim mlinesJSONTemp = New StringBuilder
            mlinesJSONTemp.Clear()

            Dim Request As WebRequest = WebRequest.Create(laadress)
            Request.Method = "GET"
            Request.ContentType = "application/json;charset=utf-8"
            Request.Headers.Add("Authorization", "Bearer " & TokenBearer)

            Dim serverResp As String = ""

            Dim respuestaOption As Byte = 1

            ' HttpWebRequest.GetResponse throws a WebException for HTTP error statuses, so those
            ' cases end in the catch and return "" rather than reaching the status check.
            Dim response As WebResponse = Request.GetResponse()

            Dim respStatus As Integer = CType(response, System.Net.HttpWebResponse).StatusCode

            If respStatus = 200 Then
                Dim DataStream As Stream = response.GetResponseStream()
                Dim reader As New StreamReader(DataStream)
                Dim ServerTokenJ As String = reader.ReadToEnd()
                serverResp = ServerTokenJ

                respuestaOption = 0
            End If
            response.Close()

            ' respuestaOption stays 1 for any status other than 200, so such answers are reported
            ' as "" even if a body was read.
            If respuestaOption = 1 Then
                serverResp = ""
            End If


            Return serverResp
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Posts an empty body to "series/list", deserializes the answer into RootObject, and shows the
    ''' last control number and strong id of the first listed series in a message box. It returns
    ''' True only when that whole path succeeds.
    ''' </summary>
    Private Function ObtenerCorrelativos() As Boolean
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        Dim Errstr = "199|Error no Identificado"
        Dim mlinesJSONTemp = New System.Text.StringBuilder
        mlinesJSONTemp.Clear()
        ' The token is only requested when UniToken is empty. A token that is cached but expired
        ' is sent as is, and PostComProcesar handles a 401 answer.
        If UniToken = "" Then
            ObtenerTokenValid()
        End If
        Dim LinkServcio = UrlLink & "series/list"
        Dim anwerReceipt = PostComProcesar(LinkServcio, mlinesJSONTemp.ToString, UniToken)

        Dim RetornReq As Boolean = False
        Dim itemsServer = Split(anwerReceipt & "|", "|")
        Try

            If itemsServer(0) = "201" Then
                Dim jsonResponseModelo = itemsServer(1)

                Dim serializer As New Script.Serialization.JavaScriptSerializer()
                Dim respuestaSeries As RootObject = serializer.Deserialize(Of RootObject)(jsonResponseModelo)

                Dim hasErrors As Boolean = respuestaSeries.hasErrors
                ' Only result(0) is read. An empty or missing result list throws here, and the
                ' catch turns that into False.
                Dim strongId As String = respuestaSeries.result(0).strongId
                Dim name As String = respuestaSeries.result(0).name
                Dim calculatedByCompany As Boolean = respuestaSeries.result(0).calculatedByCompany
                Dim lastControlNumberUsed As String = respuestaSeries.result(0).lastControlNumberUsed

                ' A modal message box, so this method waits for the user before returning and
                ' expects to run on the UI thread.
                MsgBox("Correlativo: " & lastControlNumberUsed & vbCrLf & "Stronf ID: " & strongId, vbInformation, "Respuesta Satisfactoria")

                RetornReq = True
            End If

            Return RetornReq
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Wrapper that gives other classes access to the private ObtenerCorrelativos, including its
    ''' message box.
    ''' </summary>
    Friend Function CheckCorrelativos() As Boolean
        Return ObtenerCorrelativos()
    End Function

    ''' <summary>
    ''' Returns the built-in default base address. The requests in this class are built from
    ''' UrlLink, which only AbrirConfLocal sets, not from this value.
    ''' </summary>
    Friend Function GetLinkDefault() As String
        Return llinkkDefault
    End Function
#Region "Manejo de Archivos y Mesagees de Respuesta"
    ''' <summary>
    ''' Reads the configuration file under RutaMain and EmpFolder and returns its text, or "" when
    ''' the file is missing or cannot be read. AbrirConfLocal splits that text on "||".
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim location1 = RutaMain.ToString & EmpFolder & "Servicios\confSerdinpre_Key.dll"
        Try
            If My.Computer.FileSystem.FileExists(location1) = False Then
                Return "" 'Sale cuando no existe el archivo
            End If
            Dim Tline As String = ""
            ' File number 1 is also used by Save_ConfDfacture and Save_TokenLokal. Visual Basic
            ' file numbers are process-wide, so these calls must not overlap, and each path closes
            ' number 1 before leaving.
            FileOpen(1, location1, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(1)
                ' LineInput strips line endings, so lines are joined with no separator. "a||b" on
                ' one line and "||c" on the next read as "a||b||c", and a field split across two
                ' lines is glued together.
                Tline = Tline & LineInput(1)
            Loop
            FileClose(1)
            Return Tline
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the configuration file with the given text and a line ending. The caller must
    ''' supply the whole "||"-joined string in the field order that AbrirConfLocal reads. The method
    ''' returns False if the file cannot be written.
    ''' </summary>
    Public Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim location1 = RutaMain.ToString & EmpFolder & "Servicios\confSerdinpre_Key.dll"
        Try
            FileOpen(1, location1, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the labels and option lists of the Fact_digi_config form for this service. The option
    ''' texts must stay exactly as written, because AbrirConfLocal compares the saved choices
    ''' against these same strings.
    ''' </summary>
    Friend Sub ListarConfOptions()
        Fact_digi_config.Lbldet1.Text = "Usuario"
        Fact_digi_config.Lbldet2.Text = "Contraseña"
        Fact_digi_config.Lbldet3.Text = "Numero de Serie"
        Fact_digi_config.Lbldet3Ext.Text = "Dirección Sucursal"
        Fact_digi_config.Lbldet4Ext.Text = "URL del Servicio"

        Fact_digi_config.Lbldet4.Text = "Opciones de Envío Email"
        Fact_digi_config.CmbM1.Items.Clear()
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

        ' The seventh option is labelled as undefined, and its list is left empty.
        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()

    End Sub

    ''' <summary>
    ''' Sends a control number to the service and returns "201|" or "199|" followed by the
    ''' LocalAnswer that AdministraResultadoLoc builds from the reply.
    ''' </summary>
    Friend Function AnularInvoice(ByVal NroControl As String) As String
        Dim retorn = "Error de proceso de facturaçión al recuperar el numero de Documento"
        ' Here an empty token leads to loading the configuration, not to a login, so this call
        ' relies on UniToken having been set by an earlier call.
        If UniToken = "" Then
            AbrirConfLocal()
        End If

        Dim Errstr = "199|Error no Identificado"
        Dim mlinesJSONTemp = New System.Text.StringBuilder
        mlinesJSONTemp.Clear()

        ' The control number is inserted into the JSON as raw text. For example, "123" gives
        ' {"Control":"123"}.
        mlinesJSONTemp.Append("{""Control"":""" & NroControl & """}")

        Dim linkUriStr As String = ""

        Dim anwerAnndReceipt = PostComProcesar(linkUriStr, mlinesJSONTemp.ToString, UniToken)

        If AdministraResultadoLoc(anwerAnndReceipt) Then

            Errstr = "201|" & LocalAnswer
        Else
            Errstr = "199|" & LocalAnswer
        End If

        Return Errstr

    End Function

    ''' <summary>
    ''' Asks the service to queue an email notification for one document. It returns
    ''' "&lt;information text&gt;|true" when the service confirms the queueing, and an error text
    ''' ending in "|false" otherwise.
    ''' </summary>
    Friend Function EnviarEmailInvoice(ByVal ntipodoc As String, ByVal nnumber As String, ByVal emailstr As String) As String
        Dim Errstr = "199|Error no Identificado"
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If UniToken = "" Then
            ObtenerTokenValid()
        End If

        ' Maps the local type codes to service codes: "NCD" becomes "NC", "NDB" becomes "ND", and
        ' anything else, including unknown codes, becomes "FA".
        Dim tipofct = "FA"
        If ntipodoc = "NCD" Then
            tipofct = "NC"
        ElseIf ntipodoc = "NDB" Then
            tipofct = "ND"
        End If
        Dim mlinesJSONTemp = New System.Text.StringBuilder
        mlinesJSONTemp.Clear()

        ' For example, "NCD", "97" and one address give
        ' {"serie":"0","documenttype":"NC","number":97,"emails":["<address>"]}. The number goes in
        ' without quotes, so nnumber must be numeric text, and the series is always sent as "0".
        mlinesJSONTemp.Append("{""serie"":""0"",""documenttype"":""" & tipofct & """,""number"":" & nnumber & ",""emails"":[""" & emailstr & """]}")

        Dim linkUriStr As String = UrlLink & "documents/notified"

        Dim anwerAnndReceipt = PostComProcesar(linkUriStr, mlinesJSONTemp.ToString, UniToken)
        Dim itemsServer = Split(anwerAnndReceipt & "|", "|")
        Dim valor2 As String = ""

        Try
            Dim correouni As String
            ' Accede a los valores según la clave deseada
            '  {"hasErrors":false,"result":null,"code":200,"information":["Documento encolado para notificación"],"success":["00000000097"]}'
            If itemsServer(0) = "201" Then
                Dim jsonResponseModelo = itemsServer(1)
                Dim serializer As New Script.Serialization.JavaScriptSerializer()
                Dim json As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonResponseModelo)

                If json.ContainsKey("information") Then

                    ' JavaScriptSerializer turns JSON arrays into ArrayList when the target is
                    ' Object. A non-string entry makes the For Each conversion throw, and the
                    ' catch returns the "|false" text.
                    Dim result As ArrayList = json("information")

                    ' Only the last entry of "information" survives the loop, and the outcome is
                    ' judged by that entry alone.
                    For Each value As String In result
                        valor2 = value
                    Next

                End If
            End If
            correouni = "Error el anviar correo|false"
            ' The check is an exact, case-sensitive match on the service's Spanish confirmation
            ' text, accents included.
            If valor2 = "Documento encolado para notificación" Then
                correouni = valor2 & "|true"
            End If

            Return correouni
        Catch ex As Exception
            Return "Error el enviar correo|false"
        End Try

    End Function

    ''' <summary>
    ''' Returns True only for a "201" answer whose hasErrors is false. As a side effect it sets
    ''' LocalAnswer to "result-flag|result|hasErrors|information|success|0". An empty input returns
    ''' False and leaves the "199|Sin datos recibidos" text. Any other failure writes a failure
    ''' answer carrying the service's error text and shows a message box.
    ''' </summary>
    Friend Function AdministraResultadoLoc(ByVal errltexto As String) As Boolean

        ' Default answer that is kept when the input is empty.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"

        If errltexto = "" Then
            Return False
        End If

        Dim itemsServer = Split(errltexto & "|", "|")

        Dim itemsData0 = Split(Replace(Replace(itemsServer(1) & StrDup(8, ","), "{", ""), "}", ""), ",")

        Dim retorNoerror = True

        ' Example of a successful call: "201|{...hasErrors:false, result:"X"...}" returns True
        ' with LocalAnswer "true|X|False|<information>|<success>|0". The information and success
        ' entries are each joined with no separator.
        If itemsServer(0) = "201" Then


            Dim jsonResponseModelo = itemsServer(1)

            Dim serializer As New Script.Serialization.JavaScriptSerializer()
            Dim rootObj As RootObjectx = serializer.Deserialize(Of RootObjectx)(jsonResponseModelo)

            Dim hasErrors As Boolean = rootObj.hasErrors
            Dim result As String = rootObj.result

            ' Acceder a las propiedades individuales
            Dim TextInformes As String = ""
            If Not rootObj.information Is Nothing Then
                For Each item As String In rootObj.information
                    TextInformes = TextInformes & item ' Realizar alguna acción con cada item del array
                Next
            End If

            Dim msgResumen As String = ""
            If Not rootObj.success Is Nothing Then
                For Each item As String In rootObj.success
                    msgResumen = msgResumen & item ' Realizar alguna acción con cada item del array
                Next
            End If
            'Si no genera error retorna verdadero
            Dim retonresule = "false"
            ' The first flag is "true" only when there is no error and result is not empty. A
            ' reply with hasErrors false and an empty result still returns True, but LocalAnswer
            ' then starts with "false||False|".
            If Not hasErrors And result <> "" Then
                retonresule = "true"
            End If
            If hasErrors = False Then
                LocalAnswer = retonresule & "|" & result & "|" & hasErrors & "|" & TextInformes & "|" & msgResumen & "|0"
                Return True
            End If
            ' Reached only when hasErrors is true. The summary is kept, and execution falls
            ' through to the message box and a False return.
            LocalAnswer = retonresule & "|" & result & "|" & hasErrors & "|" & TextInformes & "|" & msgResumen & "|0"


        End If

        If retorNoerror = True Then
            ' For a transport failure such as "199|-1 <message>", LocalAnswer becomes
            ' "false||True|-1 <message>|sucesos|0". Any text after a second pipe in the input is
            ' dropped.
            If itemsServer(0) <> "201" Then LocalAnswer = "false||" & True & "|" & itemsServer(1) & "|sucesos|0"
            MsgBox("Error ", vbExclamation, "Resultado con Errores")
            Return False
        End If


        Return False

    End Function


    ''' <summary>
    ''' Returns the piece at index nint of alm split on ":", or "" when there is no such piece. For
    ''' example, "a:b" gives "a" for 0, "b" for 1, and "" for 2 or 5. A negative nint also falls
    ''' into the catch and returns "".
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String
        Dim Alist2 As String
        Dim lists = Split(alm & ":", ":")
        Try
            Alist2 = lists(nint)
        Catch ex As Exception
            Alist2 = ""
        End Try

        Return Alist2
    End Function
#End Region

    ''' <summary>
    ''' Central POST helper used by every call to the service in this class. It returns "201|body"
    ''' for HTTP 200, "status|body" for other statuses that do not throw, and "199|&lt;error
    ''' number&gt; &lt;description&gt;" when anything throws. Callers split this result on "|".
    ''' </summary>
    Private Function PostComProcesar(ByVal laadressStr As String, ByVal paramSTR As String, ByVal TokenBearer As String) As String
        Try
            Dim laadress As String = laadressStr
            Dim Request As WebRequest = WebRequest.Create(laadress)
            Request.Method = "POST"
            Request.ContentType = "application/json;charset=utf-8"
            ' The header is always added, so a call with an empty token, as used for the login,
            ' sends "Bearer " with nothing after it.
            Request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            Dim sendLine As String = New String(paramSTR)

            Dim encodingUtf8 As New System.Text.UTF8Encoding()

            Dim data As Byte() = encodingUtf8.GetBytes(sendLine)
            ' The body must be written and its stream closed before GetResponse is called. An
            ' empty paramSTR still writes zero bytes, which sends a POST with an empty body.
            Using reqStream = Request.GetRequestStream()
                reqStream.Write(data, 0, data.Length)
            End Using
            Dim response As WebResponse = Request.GetResponse()
            Dim serverResp = ""
            ' GetResponse throws for 4xx and 5xx statuses, so only non-error statuses reach this
            ' line. Those failures show up through the catch as "199|...".
            Dim respStatus As Integer = CType(response, System.Net.HttpWebResponse).StatusCode
            Dim DataStream As System.IO.Stream = response.GetResponseStream
            Dim reader As New System.IO.StreamReader(DataStream)
            Dim ServerTokenJ As String = reader.ReadToEnd()
            reader.Close()
            response.Close()

            ' Both HTTP 200 and HTTP 201 end up as "201|body", because 201 passes through the Else
            ' branch unchanged. A 204 reply would give "204|".
            If respStatus = 200 Then
                serverResp = "201|" & ServerTokenJ
            Else
                serverResp = respStatus & "|" & ServerTokenJ
            End If

            Return serverResp
        Catch ex As Exception
            ' This compares against the localized .NET message text, so it only matches when that
            ' message comes out in Spanish. For a call that sent a bearer (not the login itself) the
            ' cached expiry is cleared and ObtenerTokenValid logs in again, but this call still
            ' returns the 199 error, so any retry is up to the caller.
            If Err.Description = "Error en el servidor remoto: (401) No autorizado." And TokenBearer <> "" Then
                DateExpireToken = ""
                ObtenerTokenValid()
            End If
            Return "199|" & Err.Number & " " & Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Splits the configuration text on "||" and loads the user, password, series, the three send
    ''' options and the base URL into the fields. It returns False when the file is missing, has
    ''' fewer than nine parts, or anything fails while reading it.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            Dim ArrayValConf = Split(OpenConfDfacture, "||")

            If UBound(ArrayValConf) < 8 Then
                Return False 'Sale cuando no existe el archivo
            End If

            UserUnidig = ArrayValConf(0)
            PassUniDig = ArrayValConf(1)
            ' Val keeps only the leading numeric value, so "001" is stored as "1" and "A1" as "0".
            strongIdSeries = Val(ArrayValConf(2))

            ' The base address is read from index 19, well beyond the nine parts the earlier check
            ' requires.
            UrlLink = ArrayValConf(19)

            EnviarEmailconFct = 0 'Enviar Email al cliente = 1 ; No Enviar Email al cliente = 0
            ' These comparisons use the exact texts that ListarConfOptions puts into CmbM1, CmbM2
            ' and CmbM3. Any other stored text selects the "do not send" setting.
            If ArrayValConf(3) = "Enviar Email al cliente" Then
                EnviarEmailconFct = 1
            End If

            ItemsDeatails = False 'Enviar Items del documento 
            If ArrayValConf(4) = "Enviar Items del documento" Then
                ItemsDeatails = True
            End If

            EnviarSmsconFct = 0
            If ArrayValConf(5) = "Enviar SMS al cliente" Then
                EnviarSmsconFct = 1
            End If
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the first character of an id number as its type letter, or "V" when that character
    ''' is a digit. For example, "J123" gives "J", "12345678" gives "V", and "" gives "".
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ndato As String) As String

        Dim Tipocedulaxx As String = Left(ndato, 1)
        If IsNumeric(Tipocedulaxx) Then Tipocedulaxx = "V"

        Return Tipocedulaxx

    End Function

    ''' <summary>
    ''' Makes sure a usable bearer token is in UniToken. It first tries the cache file, keeps a
    ''' cached token whose expiry is still in the future, and otherwise logs in. On login it reads
    ''' the token, the series strong id and the template name, then writes them to the cache with a
    ''' new expiry. It returns True for a valid cached token or a "201" login answer.
    ''' </summary>
    Private Function ObtenerTokenValid() As Boolean

        If UniToken = "" Then
            ' The cache file can overwrite strongIdTemp and plantillaIdTemp as well as the token.
            Open_TokenLokal()
        End If

        Dim ValidData As Boolean = False
        'Chequear si existe el Token y tiene vigencia
        If UniToken <> "" Then
            If ValidodoXfecha(DateExpireToken) = True Then
                ValidData = True
            Else : ValidData = False
            End If
        End If
        ' The configuration is loaded even when the cached token turns out to be valid. The login
        ' body below needs the user, the password and UrlLink.
        If UserUnidig = "" Then
            AbrirConfLocal()
        End If

        If ValidData = True Then
            Return True
        Else
            'Solicitar el Token
            Dim correoCodif As New Correo 'IMPLEMENTACION DEL SHA512
            Dim mlinesJSONTemp = New System.Text.StringBuilder
            mlinesJSONTemp.Clear()

            ' The password is passed through CodificarSHA512 before it goes into the body. The
            ' user and the encoded password are inserted as raw text.
            mlinesJSONTemp.Append("{""UserName"":""" & UserUnidig & """,""Password"":""" & correoCodif.CodificarSHA512(PassUniDig) & """}")
            Dim linkUriStr As String = UrlLink & "user/login"
            ' The login is sent with an empty bearer. That keeps the 401 handling in
            ' PostComProcesar from calling back into this method.
            Dim anwerToken = PostComProcesar(linkUriStr, mlinesJSONTemp.ToString, "")
            Dim itemsServer = Split(anwerToken & "|", "|")
            Dim RetornReq As Boolean = False
            Try
                If itemsServer(0) = "201" Then
                    Dim jsonResponseModelo = itemsServer(1).Trim

                    Dim serializer As New Script.Serialization.JavaScriptSerializer()
                    Dim json As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(jsonResponseModelo)

                    ' A "201" answer with no accessToken leaves the old UniToken in place, and the
                    ' method still saves it with a new 8-hour expiry and returns True.
                    If json.ContainsKey("accessToken") Then
                        UniToken = json("accessToken")
                    End If


                    If json.ContainsKey("series") AndAlso TypeOf json("series") Is ArrayList Then
                        Dim seriesArray As ArrayList = CType(json("series"), ArrayList)

                        For Each serieItem As Object In seriesArray
                            If TypeOf serieItem Is Dictionary(Of String, Object) Then
                                Dim serieDict As Dictionary(Of String, Object) = CType(serieItem, Dictionary(Of String, Object))

                                ' Realiza las operaciones que desees con cada elemento "serieDict"
                                Dim sStr1 = New SerieData
                                If serieDict.ContainsKey("name") Then sStr1.Name = serieDict("name")
                                If serieDict.ContainsKey("templateId") Then sStr1.TemplateId = serieDict("templateId")
                                If serieDict.ContainsKey("strongId") Then sStr1.StrongId = serieDict("strongId")
                                If serieDict.ContainsKey("lastControlNumberUsed") Then sStr1.LastControlNumberUsed = serieDict("lastControlNumberUsed")
                                If serieDict.ContainsKey("calculatedByCompany") Then sStr1.CalculatedByCompany = serieDict("calculatedByCompany")
                                If serieDict.ContainsKey("controlNumberAssignmentType") Then sStr1.ControlNumberAssignmentType = serieDict("controlNumberAssignmentType")

                                ' Series names are compared as text with strongIdSeries. If no
                                ' series matches, strongIdTemp keeps whatever value it had, which
                                ' may come from the cache file.
                                If sStr1.Name = strongIdSeries Then
                                    strongIdTemp = sStr1.StrongId
                                End If
                            End If
                        Next
                    End If

                    If json.ContainsKey("templates") AndAlso TypeOf json("templates") Is ArrayList Then
                        Dim templatesArray As ArrayList = CType(json("templates"), ArrayList)

                        For Each templateItem As Object In templatesArray
                            If TypeOf templateItem Is Dictionary(Of String, Object) Then
                                Dim templateDict As Dictionary(Of String, Object) = CType(templateItem, Dictionary(Of String, Object))

                                ' Realiza las operaciones que desees con cada elemento "templateDict"
                                Dim templateStr1 = New TemplateData
                                If templateDict.ContainsKey("name") Then templateStr1.Name = templateDict("name")
                                If templateDict.ContainsKey("description") Then templateStr1.Description = templateDict("description")
                                If templateDict.ContainsKey("isThird") Then templateStr1.IsThird = templateDict("isThird")
                                If templateDict.ContainsKey("created") Then templateStr1.Created = templateDict("created")
                                ' Each template overwrites plantillaIdTemp, so the last one in the
                                ' list wins. An empty list leaves the earlier value.
                                plantillaIdTemp = templateStr1.Name
                            End If
                        Next
                    End If

                    ' no hay fecha en el token enviado por los mecanismos de estandares
                    'pero se colocan 8 hora apartirda de este momento para suavizar la necesidad de validar datos cada vez

                    Dim ahora As DateTime = DateTime.Now
                    ' The login answer has no expiry, so the expiry is set locally. A login at
                    ' 09:15:00 stores an expiry of the same day at 17:15:00, in local time.
                    Dim fechaPosterior As DateTime = ahora.AddHours(8) ' 8 horas despues de ahora
                    Dim formato As String = "yyyy-MM-dd HH:mm:ss" ' aca se le da el formato a la fecha
                    Dim fechaConformato As String = fechaPosterior.ToString(formato) 'aca hace la conversion con el formato dado
                    DateExpireToken = fechaConformato
                    ' The cache is rewritten only after a "201" login. A failed login leaves the
                    ' file as it was.
                    Save_TokenLokal(UniToken, DateExpireToken, strongIdTemp, plantillaIdTemp)

                    RetornReq = True
                End If
                Return RetornReq
            Catch ex As Exception
                Return False
            End Try

        End If
    End Function

    ''' <summary>
    ''' Overwrites the token cache file under RutaLocal and EmpFolder, a different root from the
    ''' configuration file, with one line in the layout "N|token|expiry|strongId|template".
    ''' Open_TokenLokal reads fields 1 to 4 of this layout.
    ''' </summary>
    Private Function Save_TokenLokal(ByVal toprint As String, ByVal Ndatel As String, ByVal NnombreStrongID As String, ByVal NamePLantilla As String) As Boolean 'FINAL DEL REGISTRO DEL TOKEN
        Dim location1 = RutaLocal.ToString & EmpFolder & "Servicios\LocltokUnidigit.dll"
        Try
            FileOpen(1, location1, OpenMode.Output)
            PrintLine(1, "N|" & toprint & "|" & Ndatel & "|" & NnombreStrongID & "|" & NamePLantilla)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads the token, expiry, series strong id and template name from the cache file into the
    ''' fields. It returns False when the file is missing or cannot be read, and leaves the fields
    ''' untouched when the file is missing.
    ''' </summary>
    Private Function Open_TokenLokal() As Boolean

        Dim location1 = RutaLocal.ToString & EmpFolder & "Servicios\LocltokUnidigit.dll"
        If My.Computer.FileSystem.FileExists(location1) = False Then
            Return False 'Sale cuando no existe el archivo
        End If
        Try

            Dim objReader As New System.IO.StreamReader(location1, System.Text.Encoding.UTF8)
            Dim sLine As String = ""
            Dim ttext As String = ""
            Do
                sLine = objReader.ReadLine()
                If Not sLine Is Nothing Then
                    ttext = ttext & sLine
                End If
            Loop Until sLine Is Nothing

            objReader.Close()
            objReader.Dispose()

            ' Two extra pipes let a shorter line still load. "N|tok|date" becomes "N|tok|date||",
            ' which yields five parts, so strongIdTemp and plantillaIdTemp are read as "".
            Dim itemslic = Split(ttext & StrDup(2, "|"), "|")

            UniToken = itemslic(1)
            DateExpireToken = itemslic(2)
            strongIdTemp = itemslic(3)
            plantillaIdTemp = itemslic(4)

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when ndatel parses as a date that is still in the future. Empty text, text
    ''' that does not parse, and a past or exactly current time all return False.
    ''' </summary>
    Public Function ValidodoXfecha(ByVal ndatel As String) As Boolean
        Dim Output As String
        Dim Final As Boolean = True
        If ndatel = "" Then
            'se Retorna False cuando no hay datos
            Return False
        End If

        Try
            ' CDate parses with the current culture's rules. The "yyyy-MM-dd HH:mm:ss" text that
            ' ObtenerTokenValid writes is the form it must accept.
            Dim startDate As DateTime = CDate(ndatel)
            Dim currentDate As DateTime = DateTime.Now

            ' The comparison is strict: an expiry equal to the current time counts as expired.
            If currentDate < startDate Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

        Return Final
    End Function

    ''' <summary>
    ''' Entry point for submitting a document. Types 3 and 4 go to ProcesaGuiaDespacho, and every
    ''' other type, including 1 for credit notes and 2 for debit notes, goes to ProcesaDocInvoice.
    ''' It returns whatever the chosen method returns.
    ''' </summary>
    Friend Function ProcesaInvoice(ByVal Idtipoc As Int16, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Nserie As String _
                             , ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double _
                             , ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double _
                             , ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String _
                             , ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String,
                             ByVal clintiTerceros As String, ByVal ciiTerceros As String,
                             ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                             ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double,
                             ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String,
                             ByVal PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double,
                             ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double,
                             ByVal NroCtrlDev As String, ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ByVal ntasaCambioMoneda As Double) As String
        Dim retornStr As String = ""
        If Idtipoc = 3 Or Idtipoc = 4 Then
            Dim tvendor = vendedor
            Dim treporte = Transporte
            Dim tcajasbul = CajasBul
            Dim tmessage = MensajeNuevo
            Dim tMotivo = "Tralado entre Ubicaciones"
            ' For guides, the seller, transport, boxes and message values are passed in the origin
            ' name, origin address, destination name and destination address positions. The reason
            ' is fixed text, and the third-party name and id are not passed on.
            retornStr = ProcesaGuiaDespacho(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji _
                             , MontoTotalPropio, MontoTotalThirds _
                             , Nsubtotal, prdes, Tot_Desc, prRec _
                             , Tot_Recargo, Cond_pago, clinti, cii _
                             , Ndireccione, Ntelefcliente, Nemail _
                             , FechaEmite, FechaVence, tvendor, treporte, tcajasbul, tmessage, tMotivo _
                             , MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount,
                             BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)

        Else

            retornStr = ProcesaDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji _
                             , MontoTotalPropio, MontoTotalThirds _
                             , Nsubtotal, prdes, Tot_Desc, prRec _
                             , Tot_Recargo, Cond_pago, clinti, cii _
                             , Ndireccione, Ntelefcliente, Nemail, clintiTerceros, ciiTerceros _
                             , FechaEmite, FechaVence, vendedor, Transporte, CajasBul _
                             , MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo,
                             PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)
        End If

        Return retornStr
    End Function

    ''' <summary>
    ''' Builds and submits an invoice, credit note or debit note in one "createandapprove" call. It
    ''' reserves the next local document number, builds one JSON detail per grid row and a header
    ''' with totals in both the document currency and VES. It returns "201|" or "199|" followed by
    ''' LocalAnswer, or plain error text when an early check or the numbering fails.
    ''' </summary>
    Friend Function ProcesaDocInvoice(ByVal Idtipoc As Int16, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String,
                             ByVal clintiTerceros As String, ByVal ciiTerceros As String,
                             ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                             ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NroCtrlDev As String, ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ByVal ntasaCambioMoneda As Double) As String

        ' Only new documents, with Nrft set to "0", pass this check. So every branch below runs
        ' with Nrft equal to "0".
        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If

        ' An email address is required, and the check only tests for empty text.
        If Nemail = "" Then

            Return "199|Es necesario un correo válido"
        End If

        Dim retorn = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim Nnrofact = ""
        Dim tNrocontrol = ""
        ' An empty phone number is sent as "0".
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim tipofct = "FA"
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If UniToken = "" Then
            ObtenerTokenValid()
        End If
        Dim CabeceraDoc = ""

        If Idtipoc = 1 Then
            tipofct = "NC"
            If Nrft = "0" Then
                ' AumentarNumbers("b") reserves the next credit-note number in the shared
                ' NCreditoGeneral. A result of 0 means no number was reserved, and the method then
                ' returns the retorn text, which has no status prefix.
                NCreditoGeneral = AumentarNumbers("b")
                tNrocontrol = NroCtrlDev
                If CDbl(NCreditoGeneral) = 0 Then Return retorn
            Else : NCreditoGeneral = Nrft
            End If
            Nnrofact = NCreditoGeneral
            ' CabeceraDoc ends with a comma because it is inserted just before the third-party
            ' block and "Details" in the header. Credit and debit notes use it to carry the number
            ' of the affected document.
            CabeceraDoc = """AffectedDocumentNumber"":""" & NrofctAfectada & ""","

        ElseIf Idtipoc = 2 Then
            tipofct = "ND"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c")
                tNrocontrol = NroCtrlDev
                If CDbl(NDebitogeneral) = 0 Then Return retorn
            Else : NDebitogeneral = Nrft
            End If
            Nnrofact = NDebitogeneral
            CabeceraDoc = """AffectedDocumentNumber"":""" & NrofctAfectada & ""","
        Else
            tipofct = "FA"
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a")
                ' For invoices, counter "a" is used and the failure check compares the text with
                ' "0", where credit and debit notes compare numerically.
                If NFacturaGeneral = "0" Then Return retorn
            Else : NFacturaGeneral = Nrft
            End If
            Nnrofact = NFacturaGeneral
        End If
        If IsNumeric(Nnrofact) = True Then
            ' Numeric document numbers are padded to eight digits, so 97 becomes "00000097". Text
            ' that is not numeric is sent as it is.
            Nnrofact = Format(Val(Nnrofact), "00000000")
        End If

        Dim currency As String = "VES"
        Dim DecimZ As Integer = 2
        Dim tpmoneda As Integer = 1
        ' Currency becomes the first three characters of Monex1 or Monex2 when the document
        ' currency text equals one of them, and stays "VES" otherwise.
        If NtipoMOnedaX = Monex1.ToString Then
            tpmoneda = 2
            DecimZ = 4
            currency = Left(Monex1.ToString, 3) ' "USD"
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            tpmoneda = 3
            DecimZ = 4
            currency = Left(Monex2.ToString, 3) ' "USD"
        End If

        Dim Errstr = "199|Error no Identificado"

        Dim valm1 = ""

        Dim porcIGTF As Double = 3
        ' The IGTF amount is a fixed 3 % of NmontoIGTF. A base of 100 gives 3.
        Dim montoIGTF As Double = NmontoIGTF * porcIGTF / 100

        '{
        '   "SerieStrongId":"string",
        '   "DocumentType":"FA",
        '   "Number":"String",
        '   "EmissionDateAndTime":"2023 - 7 - 3T17:09:20.672Z",
        '   "Name":"string",
        '   "FiscalRegistry":"String",
        '   "Address":"string",
        '   "Phone":"string",
        '   "EmailTo":"string",
        '   "PaymentType":"01",
        '   "CreditNoteDocumentNumberRef":"String",
        '   "CreditNoteEmissionDateTimeRef":"2023-7-3T17:09:20.672Z",
        '   "ControlNumber":"String",
        '   "ExtraData":{"OrigenOptional":"String"},
        '   "TemplateName":"string",
        '   "Currency":"VES",
        '   "PreviousBalance":"0",
        '   "Discount":"0",
        '   "ExemptAmount":"String",
        '   "TaxBase":"String",
        '   "TaxAmount":"String",
        '   "TaxPercent":"String",
        '   "Total":"String",
        '   "ExchangeRate":"String",
        '   "SystemReference":"String",
        '   "Note1":"String",
        '   "Note2":"String",
        '   "Note3":"String",
        '   "Extra":{},
        '   "ShippingAddress":"No addres",
        '   "Details":[{
        '       "Description":"",
        '       "Quantity":"",
        '       "UnitPrice":"",
        '       "Amount":"",
        '       "TaxCode":"E",
        '       "TaxAmount":"0",
        '       "AmountPlusDiscount":"0",
        '       "TaxPercent":"16",
        '       "IsExempt":"true",
        '       "OperationCode":"String",
        '       "ProductType":"1",
        '       "TotalAmount":"String",
        '       "FiscalRegistryThirdCode":"String",
        '       "FiscalRegistryThird":"String",
        '       "NameThird":"String"
        '   }]
        '}

        Dim cabezael As New System.Text.StringBuilder
        Dim details As New System.Text.StringBuilder
        Dim DetCuota As New System.Text.StringBuilder
        Dim details03 As New System.Text.StringBuilder
        details.Length = 0
        DetCuota.Length = 0
        details03.Length = 0

        Dim classProdL As New Prod_listados
        Dim recargoTotal As Double = 0
        Dim cambioGenetal As Boolean = False

        If Cond_pago = True Then
            If cambioGenetal Then DetCuota.Append(",")
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontoTotalPropio) & """}")
            cambioGenetal = True
        End If

        If MontosPagados(0) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(1) & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(0)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(1) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(1).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(1) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(2) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(1)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(2) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(2).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(2) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(3) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(2)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(3) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(3).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(3) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(4) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(3)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(4) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(4).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(4) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(10) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(4)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(5) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(5).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(5) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(6) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(5)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(6) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(6).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(6) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(5) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(6)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(7) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(7).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(7) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(7) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(7)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(9) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(9).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(9) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(4) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(9)) & """}")
            cambioGenetal = True
        End If
        If MontosPagados(10) > 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            Dim cadentrList As String = ""
            If MontosPagadosDet(10).Length > 1 Then
                cadentrList = " (" & MontosPagadosDet(10) & ")"
            End If
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(10) & cadentrList & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontosPagados(10)) & """}")
            cambioGenetal = True
        End If

        If DetCuota.Length = 0 Then
            If cambioGenetal Then DetCuota.Append(",")
            DetCuota.Append("{""forma"":""" & classProdL.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & ModMain.PrepararMontosDBLparaDB(MontoTotalPropio) & """}")
            cambioGenetal = True
        End If

        Dim contador0 As Integer
        ' Obji must be a DataGridView. Anything else makes DirectCast throw, and no catch in this
        ' method handles that.
        Dim gridTemp As DataGridView = DirectCast(Obji, DataGridView)
        ' Grid columns read: 0 quantity, 1 operation code, 2 description, 3 unit price, 5 tax
        ' name, 13 product type, 16 line discount percent. Each row after the first is preceded by
        ' a comma in the details list.
        For contador0 = 0 To gridTemp.Rows.Count - 1
            If contador0 > 0 Then
                details.Append(",")
            End If

            ' The tax rate comes from the tax name in column 5, which is also matched below to
            ' pick the tax code.
            Dim numAliq0 As Double = DevTaxNowValorDbl(CStr(gridTemp.Item(5, contador0).Value))
            Dim prDesctot As Double = 0
            If IsNumeric(gridTemp.Item(16, contador0).Value) Then

                prDesctot = CDbl(gridTemp.Item(16, contador0).Value)
            End If

            ' Quantity is rounded to 3 decimals, and money values to decTot decimals, at each step
            ' below.
            Dim cantidad As Double = My_Formati(CDbl(gridTemp.Item(0, contador0).Value), 3, 0)

            Dim PrecioItem As Double = My_Formati(CDbl(gridTemp.Item(3, contador0).Value), decTot, 0)
            Dim Totalitem As Double = My_Formati(PrecioItem * cantidad, decTot, 0)

            ' Worked example, before rounding: price 10 and quantity 3 give 30. A line discount of
            ' 10 % removes 3, leaving 27. A global discount prdes of 5 % removes 1.35 and prRec of
            ' 0 removes nothing, leaving totalDesc 25.65. At 16 % the tax is 4.104.
            Dim monDescto As Double = My_Formati(Totalitem * prDesctot / 100, decTot, 0)
            Dim totalDesc As Double = My_Formati(Totalitem - monDescto, decTot, 0)
            Dim MconDesctproperto As Double = My_Formati(totalDesc * prdes / 100, decTot, 0)
            Dim montoRec As Double = My_Formati(totalDesc * prRec / 100, decTot, 0)
            ' Both the global discount and the amount computed from prRec are subtracted from the
            ' line amount.
            totalDesc = My_Formati(totalDesc - (MconDesctproperto + montoRec), decTot, 0)
            'Monto Del Iva del Producto Segun Indicacion Sin El Recargo
            Dim MIva As Double = My_Formati(monDescto + MconDesctproperto - montoRec, decTot, 0)

            recargoTotal = recargoTotal + MconDesctproperto

            Dim tamounTaxi As Double = 0
            Dim exeptione = "true"
            ' A rate of zero or below marks the line as exempt and leaves its tax at 0.
            If numAliq0 > 0 Then
                tamounTaxi = My_Formati(totalDesc * numAliq0 / 100, decTot, 0)
                exeptione = "false"
            End If

            Dim ItemName = ""

            ' typeTx is 1 in every branch, so every line is sent with ProductType "1".
            Dim typeTx = 1
            If Val(gridTemp.Item(13, contador0).Value) = 1 Or Val(gridTemp.Item(13, contador0).Value) = 5 Then
                typeTx = 1
            End If

            Dim taxetCode As String = "G"
            Dim itm0 As Object = gridTemp.Item(5, contador0).Value
            ' The grid's tax name is matched in order against DevTaxNameSTR(0) to (5), giving E,
            ' G, R, A, P, P. A name that matches none of them keeps "G".
            Select Case itm0
                Case DevTaxNameSTR(0)
                    taxetCode = "E"
                Case DevTaxNameSTR(1)
                    taxetCode = "G"
                Case DevTaxNameSTR(2)
                    taxetCode = "R"
                Case DevTaxNameSTR(3)
                    taxetCode = "A"
                Case DevTaxNameSTR(4)
                    taxetCode = "P"
                Case DevTaxNameSTR(5)
                    taxetCode = "P"

            End Select

            Dim montototitemaux1 = totalDesc
            Dim montototitemaux = montototitemaux1 + tamounTaxi

            ' Unit price, amount, tax and totals are converted to the document currency with
            ' LTmonedaCH and the exchange rate. Description and operation code go through ReemP,
            ' and the quantity is sent as it is.
            details.Append("{""Description"":""" & ReemP(gridTemp.Item(2, contador0).Value) & " " & ItemName & """," _
                                  & """Quantity"":""" & PrepararMontosDBLparaDB(cantidad) & """," _
                                  & """UnitPrice"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, PrecioItem, NtipoMOnedaX)) & """," _
                                  & """Amount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, totalDesc, NtipoMOnedaX)) & """," _
                                  & """TaxCode"":""" & taxetCode & """," _
                                  & """TaxAmount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, tamounTaxi, NtipoMOnedaX)) & """," _
                                  & """AmountPlusDiscount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, montototitemaux1, NtipoMOnedaX)) & """," _
                                  & """TaxPercent"":""" & CStr(numAliq0) & """," _
                                  & """IsExempt"":""" & exeptione & """," _
                                  & """OperationCode"":""" & ReemP(gridTemp.Item(1, contador0).Value) & """," _
                                  & """ProductType"":""" & CStr(typeTx) & """," _
                                  & """TotalAmount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, montototitemaux, NtipoMOnedaX)) & """")
            ' When part of the total belongs to a third party, every line carries that party's
            ' type letter, number and name.
            If MontoTotalThirds > 0 Then

                Dim tipoRifThirsRef As String = GetTipoCedulaCustomer(ciiTerceros)
                Dim tthir = ciiTerceros
                ' A leading letter is removed from the third party's id. "J123456" is sent as code
                ' "J" with registry "123456", while "12345678" keeps all its digits under code
                ' "V".
                If tthir <> "" AndAlso IsNumeric((tthir).Substring(0, 1)) = False Then tthir = (tthir).Substring(1, tthir.Length - 1)

                details.Append(",""FiscalRegistryThirdCode"":""" & tipoRifThirsRef & """,""FiscalRegistryThird"":""" & tthir & """,""NameThird"":""" & clintiTerceros & """")

            End If

            details.Append("}") 'Cierre del detalle linea por linea

        Next

        If MontoTotalThirds > 0 Then

            details03.Length = 0
            ' Third-party totals are taken from index 4 (exempt) and index 0 (base and tax) of the
            ' third-party arrays, both converted and in VES. The block ends with a comma so it can
            ' sit just before "Details".
            details03.Append("""ExemptAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(4), NtipoMOnedaX)) _
                            & ",""TaxAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmountThirds(0), NtipoMOnedaX)) _
                            & ",""TaxBaseThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(0), NtipoMOnedaX)) _
                            & ",""TaxPercentThird"":" & PrepararMontosDBLparaDB(Iva1) _
                            & ",""ExemptAmountThirdVES"":" & PrepararMontosDBLparaDB((BasesImpoThrids(4))) _
                            & ",""TaxAmountThirdVES"":" & PrepararMontosDBLparaDB((TaxAmountThirds(0))) _
                            & ",""TaxBaseThirdVES"":" & PrepararMontosDBLparaDB((BasesImpoThrids(0))) _
                            & ",""TaxPercentThirdVES"":" & PrepararMontosDBLparaDB(Iva1) _
                            & ",""TotalThirdVES"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalThirds, NtipoMOnedaX)) _
                            & ",""IsThird"":true,")

        End If

        Dim tipoRifcliente As String = GetTipoCedulaCustomer(cii)
        Dim treifcliet = cii
        ' The customer id gets the same treatment as the third party's: the leading letter becomes
        ' FiscalRegistryCode and only the rest is sent as FiscalRegistry.
        If treifcliet <> "" AndAlso IsNumeric((treifcliet).Substring(0, 1)) = False Then treifcliet = (treifcliet).Substring(1, treifcliet.Length - 1)

        cabezael.Length = 0
        ' BasesImpo and TaxAmount are read by index: 0 general rate, 1 reduced, 2 sumptuary, 4
        ' exempt. Fields without "VES" are converted with LTmonedaCH, and fields ending in "VES"
        ' carry the unconverted amounts. Total and GrandTotal both use MontoTotalPropio.
        cabezael.Append("{" & """SerieStrongId"":""" & strongIdTemp & """," _
                                    & """DocumentType"":""" & tipofct & """," _
                                    & """Number"":""" & Nnrofact & """," _
                                    & """EmissionDateAndTime"":""" & FechaEmisionIso(FechaEmite) & """," _
                                    & """Name"":""" & JsonTexto(clinti) & """," _
                                    & """FiscalRegistryCode"":""" & tipoRifcliente & """," _
                                    & """FiscalRegistry"":""" & treifcliet & """," _
                                    & """Address"":""" & JsonTexto(Ndireccione) & """," _
                                    & """Phone"":""" & Ntelefcliente & """," _
                                    & """EmailTo"":""" & Nemail & """," _
                                    & """PaymentType"":""" & det_Pago & """," _
                                    & """Currency"":""" & currency & """," _
                                    & """PreviousBalance"":" & CStr(0) & "," _
                                    & """Discount"":" & CStr(0) & "," _
                                    & """ExemptAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(4), NtipoMOnedaX)) & "," _
                                    & """TaxBase"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) & "," _
                                    & """TaxAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(0), NtipoMOnedaX)) & "," _
                                    & """TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & "," _
                                    & """TaxPercentReduced"":" & PrepararMontosDBLparaDB(Iva2) & "," _
                                    & """TaxPercentSumptuary"":" & PrepararMontosDBLparaDB(Iva3) & "," _
                                    & """TaxBaseReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) & "," _
                                    & """TaxAmountReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(1), NtipoMOnedaX)) & "," _
                                    & """TaxBaseSumptuary"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) & "," _
                                    & """TaxAmountSumptuary"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(2), NtipoMOnedaX)) & "," _
                                    & """Total"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & "," _
                                    & """IGTFBaseAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) & "," _
                                    & """IGTFAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, montoIGTF, NtipoMOnedaX)) & "," _
                                    & """IGTFPercentage"":" & PrepararMontosDBLparaDB(porcIGTF) & "," _
                                    & """GrandTotal"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & "," _
                                    & """AmountLetters"":""" & Num2Text(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """," _
                                    & """ConversionCurrency"":""VES""," _
                                    & """PreviousBalanceVES"":0," _
                                    & """DiscountVES"":0," _
                                    & """ExemptAmountVES"":" & PrepararMontosDBLparaDB(BasesImpo(4)) & "," _
                                    & """TaxBaseVES"":" & PrepararMontosDBLparaDB(BasesImpo(0)) & "," _
                                    & """TaxAmountVES"":" & PrepararMontosDBLparaDB(TaxAmount(0)) & "," _
                                    & """TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & "," _
                                    & """TaxPercentReducedVES"":" & PrepararMontosDBLparaDB(Iva2) & "," _
                                    & """TaxBaseReducedVES"":" & PrepararMontosDBLparaDB(BasesImpo(1)) & "," _
                                    & """TaxAmountReducedVES"":" & PrepararMontosDBLparaDB(TaxAmount(1)) & "," _
                                    & """TotalVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & "," _
                                    & """IGTFBaseAmountVES"":" & PrepararMontosDBLparaDB(NmontoIGTF) & "," _
                                    & """IGTFAmountVES"":" & PrepararMontosDBLparaDB(montoIGTF) & "," _
                                    & """GrandTotalVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & "," _
                                    & """AmountLettersVES"":""" & Num2Text(MontoTotalPropio) & """," _
                                    & """ExchangeRate"":" & PrepararMontosDBLparaDB(ntasaCambioMoneda) & "," _
                                    & """SystemReference"":""" & PedNum & """," _
                                    & """Note1"":""" & "" & """," _
                                    & """Note2"":""" & "" & """," _
                                    & """Note3"":""" & "" & """,""Extra"":{}," _
                                    & """ShippingAddress"":""" & "No addres" & """," _
                                    & CabeceraDoc _
                                    & details03.ToString _
                                    & """Details"":[" & details.ToString _
                                    & "]}")

        Dim linkUriStr As String = UrlLink & "documents/createandapprove"
        Dim anwerInvoi = PostComProcesar(linkUriStr, cabezael.ToString, UniToken)

        ' Success is decided by AdministraResultadoLoc, which also shows a message box on any
        ' failure.
        If AdministraResultadoLoc(anwerInvoi) Then

            Errstr = "201|" & LocalAnswer

        Else
            ' On failure, the number reserved above is given back with the same counter letter, so
            ' the next try reuses it. On success, the reserved number stays consumed.
            Errstr = "199|" & LocalAnswer

            'Retornando facturas
            If Idtipoc = 1 Then
                If Nrft = "0" Then
                    DisminuirNumbers("b")
                End If
            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then
                    DisminuirNumbers("c")
                End If
            Else
                If Nrft = "0" Then
                    DisminuirNumbers("a")
                End If
            End If

        End If

        Return Errstr

    End Function

    ''' <summary>
    ''' Builds and submits a dispatch guide with all amounts set to zero. Only quantities,
    ''' descriptions, operation codes, the customer, and the origin and receiving warehouses with
    ''' the reason carry real data. The return value follows the same "201|" and "199|" pattern as
    ''' ProcesaDocInvoice.
    ''' </summary>
    Friend Function ProcesaGuiaDespacho(ByVal Idtipoc As Int16, ByVal Nrft As String, ByVal NrofctAfectada As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoTotalPropio As Double, ByVal MontoTotalThirds As Double, ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal norigen As String, ByVal norigenAddress As String, ByVal ndestino As String, ByVal ndestinoAddress As String, ByVal nMotivo As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal MensajeNuevo As String, ByVal PedNum As Integer, ByVal BasesImpo() As Double, ByVal TaxAmount() As Double, ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double, ByVal NroCtrlDev As String, ByVal NmontoIGTF As Double, ByVal NtipoMOnedaX As String, ByVal ntasaCambioMoneda As Double) As String

        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If

        If Nemail = "" Then

            Return "199|Es necesario un correo válido"
        End If

        Dim retorn = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim Nnrofact = ""
        Dim tNrocontrol = ""
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim tipofct = "FA"
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If UniToken = "" Then
            ObtenerTokenValid()
        End If
        Dim CabeceraDoc = ""

        ' Types 3 and 4 both send DocumentType "GD" and draw from counter "d". They differ only in
        ' which shared variable, NNotadeEntrega or NGuiaDespacho, keeps the reserved number.
        If Idtipoc = 3 Then
            tipofct = "GD"
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("d")
                If CDbl(NNotadeEntrega) = 0 Then Return retorn
            Else : NNotadeEntrega = Nrft
            End If
            Nnrofact = NNotadeEntrega


        Else
            tipofct = "GD"
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d")
                If CDbl(NGuiaDespacho) = 0 Then Return retorn
            Else : NGuiaDespacho = Nrft
            End If
            Nnrofact = NGuiaDespacho
        End If
        If IsNumeric(Nnrofact) = True Then
            Nnrofact = Format(Val(Nnrofact), "00000000")
        End If

        Dim currency As String = "VES"
        Dim DecimZ As Integer = 2
        Dim tpmoneda As Integer = 1
        If NtipoMOnedaX = Monex1.ToString Then
            tpmoneda = 2
            DecimZ = 4
            currency = Left(Monex1.ToString, 3) ' "USD"
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            tpmoneda = 3
            DecimZ = 4
            currency = Left(Monex2.ToString, 3) ' "USD"
        End If

        Dim Errstr = "199|Error no Identificado"

        Dim valm1 = ""

        Dim porcIGTF As Double = 3
        Dim montoIGTF As Double = NmontoIGTF * porcIGTF / 100

        Dim cabezael As New System.Text.StringBuilder
        Dim details As New System.Text.StringBuilder
        Dim Detaillede As New System.Text.StringBuilder
        details.Length = 0
        Detaillede.Length = 0

        Dim classProdL As New Prod_listados
        Dim recargoTotal As Double = 0

        Dim gridTemp As DataGridView = DirectCast(Obji, DataGridView)
        Dim contador0 As Integer
        For contador0 = 0 To gridTemp.Rows.Count - 1
            If contador0 > 0 Then
                details.Append(",")
            End If

            Dim numAliq0 As Double = DevTaxNowValorDbl(CStr(gridTemp.Item(5, contador0).Value))
            Dim prDesctot As Double = 0
            If IsNumeric(gridTemp.Item(16, contador0).Value) Then

                prDesctot = CDbl(gridTemp.Item(16, contador0).Value)
            End If

            Dim cantidad As Double = My_Formati(CDbl(gridTemp.Item(0, contador0).Value), 3, 0)

            Dim PrecioItem As Double = My_Formati(CDbl(gridTemp.Item(3, contador0).Value), decTot, 0)
            Dim Totalitem As Double = My_Formati(PrecioItem * cantidad, decTot, 0)

            Dim monDescto As Double = My_Formati(Totalitem * prDesctot / 100, decTot, 0)
            Dim totalDesc As Double = My_Formati(Totalitem - monDescto, decTot, 0)
            Dim MconDesctproperto As Double = My_Formati(totalDesc * prdes / 100, decTot, 0)
            Dim montoRec As Double = My_Formati(totalDesc * prRec / 100, decTot, 0)
            totalDesc = My_Formati(totalDesc - (MconDesctproperto + montoRec), decTot, 0)
            'Monto Del Iva del Producto Segun Indicacion Sin El Recargo
            Dim MIva As Double = My_Formati(monDescto + MconDesctproperto - montoRec, decTot, 0)

            recargoTotal = recargoTotal + MconDesctproperto

            Dim tamounTaxi As Double = 0
            Dim exeptione = "true"
            If numAliq0 > 0 Then
                tamounTaxi = My_Formati(totalDesc * numAliq0 / 100, decTot, 0)
                exeptione = "false"
            End If

            Dim ItemName = ""

            ' Guide lines send zero price, amount, tax and total, with IsExempt "false". The
            ' per-line amounts computed above do not reach the JSON.
            details.Append("{""Description"":""" & ReemP(gridTemp.Item(2, contador0).Value) & " " & ItemName & """," _
                                  & """Quantity"":""" & PrepararMontosDBLparaDB(cantidad) & """," _
                                  & """UnitPrice"":""" & CStr(0) & """," _
                                  & """Amount"":""" & CStr(0) & """," _
                                  & """TaxAmount"":""" & CStr(0) & """," _
                                  & """TaxPercent"":""" & CStr(0) & """," _
                                  & """IsExempt"":""" & "false" & """," _
                                  & """OperationCode"":""" & ReemP(gridTemp.Item(1, contador0).Value) & """," _
                                  & """TotalAmount"":""" & CStr(0) & """" & "}") 'Cierre del detalle linea por linea

        Next

        cabezael.Length = 0
        ' Unlike the invoice header, this one sends the customer id as it is, with no type letter
        ' split, and names a fixed template. Warehouse names, addresses and the reason are
        ' inserted as raw text inside Extra.
        cabezael.Append("{""SerieStrongId"":""" & strongIdTemp & """," _
                                    & """DocumentType"":""" & tipofct & """," _
                                    & """Number"":""" & Nnrofact & """," _
                                    & """EmissionDateAndTime"":""" & FechaEmisionIso(FechaEmite) & """," _
                                    & """Name"":""" & JsonTexto(clinti) & """," _
                                    & """FiscalRegistry"":""" & cii & """," _
                                    & """Address"":""" & JsonTexto(Ndireccione) & """," _
                                    & """Phone"":""" & Ntelefcliente & """," _
                                    & """EmailTo"":""" & Nemail & """," _
                                    & """PaymentType"":""" & det_Pago & """," _
                                    & """TemplateName"":""" & "SandboxGD" & """," _
                                    & """Currency"":""" & currency & """," _
                                    & """ExemptAmount"":" & CStr(0) & "," _
                                    & """TaxBase"":" & CStr(0) & "," _
                                    & """TaxAmount"":" & CStr(0) & "," _
                                    & """TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & "," _
                                    & """Total"":" & CStr(0) & "," _
                                    & """ConversionCurrency"":""" & "VES" & """," _
                                    & """ExemptAmountVES"":" & CStr(0) & "," _
                                    & """TaxBaseVES"":" & CStr(0) & "," _
                                    & """TaxAmountVES"":" & CStr(0) & "," _
                                    & """TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & "," _
                                    & """TotalVES"":" & CStr(0) & "," _
                                    & """GrandTotalVES"":" & CStr(0) & "," _
                                    & """ExchangeRate"":" & CStr(1) & "," _
                                    & """Extra"":{""OriginWarehouse"":{""Name"":""" & norigen & """,""Address"":""" & norigenAddress & """}," _
                                          & """ReceivingWarehouse"":{" _
                                          & """Name"":""" & ndestino & """,""Address"":""" & ndestinoAddress & """}," _
                                          & """Reason"":""" & nMotivo & """}," _
                                    & """Details"":[" & details.ToString _
                                    & "]}")

        Dim linkUriStr As String = UrlLink & "documents/createandapprove"
        Dim anwerInvoi = PostComProcesar(linkUriStr, cabezael.ToString, UniToken)

        ' On failure, the counter "d" number reserved above is given back for either guide type.
        If AdministraResultadoLoc(anwerInvoi) Then

            Errstr = "201|" & LocalAnswer

        Else
            Errstr = "199|" & LocalAnswer

            'Retornando facturas
            If Idtipoc = 3 Or Idtipoc = 4 Then
                If Nrft = "0" Then
                    DisminuirNumbers("d")
                End If
            End If

        End If

        Return Errstr

    End Function


End Class
