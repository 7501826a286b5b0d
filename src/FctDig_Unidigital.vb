' Connects the application to a remote digital-invoicing REST service. It logs in for a bearer
' token, then issues and approves invoices, credit and debit notes and dispatch guides, queries
' control numbers and series, and asks the service to e-mail an issued document. Credentials,
' series name, option choices and the service URL come from a "||"-separated configuration file.
' The token, its locally computed expiry, the series strong id and a template name are cached in a
' "|"-separated token file and in class fields that every call shares. Each operation loads the
' configuration when UrlLink is empty and a token when UniToken is empty, builds a JSON body by
' string concatenation, and sends it through PostComProcesar, whose reply text always starts with
' a status code and "|". Results go back to callers as "201|..." or "199|..." strings built from
' LocalAnswer, which AdministraResultadoLoc fills.
Imports System.Net
Imports System.IO
Imports System.Text

Public Class FctDig_Unidigital
    Dim RifEmisor As String = RifEmpresa.ToString
    ''' <summary>
    ''' UniToken is the cached bearer token and DateExpireToken its expiry as "yyyy-MM-dd HH:mm:ss"
    ''' text. An empty UniToken makes the calling method go to ObtenerTokenValid, which reloads the
    ''' token from the token file or logs in again.
    ''' </summary>
    Dim UniToken, DateExpireToken As String
    ''' <summary>
    ''' UserUnidig and PassUniDig come from configuration fields 0 and 1. strongIdSeries holds field
    ''' 2 after Val and is compared at login against each series name. strongIdTemp receives the
    ''' matching series' strongId and is sent as SerieStrongId in every document.
    ''' </summary>
    Dim UserUnidig, PassUniDig, strongIdTemp, strongIdSeries As String
    ''' <summary>
    ''' plantillaIdTemp is set at login to the name of the last template in the reply and is cached
    ''' in the token file with the token.
    ''' </summary>
    Dim plantillaIdTemp, plantillaId As String
    ''' <summary>
    ''' Each flag becomes 1 only when the matching configuration field equals the exact combo text
    ''' offered by ListarConfOptions, and 0 otherwise.
    ''' </summary>
    Dim EnviarEmailconFct, EnviarSmsconFct As Byte
    Dim ItemsDeatails As Boolean

    ''' <summary>
    ''' UrlLink is the service base URL taken from configuration field 19. Endpoint paths such as
    ''' "user/login" are appended to it directly, so it must end with "/". An empty value makes most
    ''' methods call AbrirConfLocal first.
    ''' </summary>
    Dim UrlLink As String
    ''' <summary>
    ''' Only GetLinkDefault returns this value; requests always use UrlLink.
    ''' </summary>
    Dim llinkkDefault As String = "https://qa.unidigital.global/digitalinvoice-core/"

    ''' <summary>
    ''' AdministraResultadoLoc writes LocalAnswer and its callers read it straight after. Because
    ''' the field is shared, nothing may run between the check and the read that calls
    ''' AdministraResultadoLoc again.
    ''' </summary>
    Dim LocalAnswer As String = ""

    ''' <summary>
    ''' Returns True when a cached token has not yet expired or when a fresh login succeeds.
    ''' </summary>
    Friend Function CheckConnectionion() As Boolean
        Return ObtenerTokenValid()
    End Function


    ''' <summary>
    ''' Asks the service for the non-annulled document with the given type and number in the series
    ''' held by strongIdTemp. It returns that document's "control" value as text, or "" when the
    ''' reply is not "201", lacks the keys, or any step throws. strongIdTemp must already be set by
    ''' a login or by the token file.
    ''' </summary>
    Friend Function ObtenerNroControl(ntipoDoc As String, ndoc As String) As String
        If UrlLink = "" Then AbrirConfLocal()

        Dim strMessage As String = "199|Error no Identificado"
        Dim dataD As New StringBuilder
        dataD.Clear()

        If UniToken = "" Then ObtenerTokenValid()
        ' Blocks the calling thread for one second before every query.
        System.Threading.Thread.Sleep(1000)
        Dim adressStr As String = UrlLink & "documents/serie/" & strongIdTemp & "/type/" & ntipoDoc & "/number/" & ndoc & "/anulled/false"
        ' The query goes through PostComProcesar with an empty body, so it is sent as a POST
        ' carrying the bearer token.
        Dim respuestaGET As String = PostComProcesar(adressStr, "", UniToken)


        Dim numControlSTR As String = ""

        ' Appending "|" guarantees that partesD(1) exists even when the reply has no separator.
        ' The JSON must contain no "|" for partesD(1) to hold it whole.
        Dim partesD() As String = Split(respuestaGET & "|", "|")
        Try

            If partesD(0) = "201" Then
                Dim des1 As String = partesD(1)

                '-------------deserializando objetos
                Dim serializer1 As New System.Web.Script.Serialization.JavaScriptSerializer()
                Dim result1 As Dictionary(Of String, Object) = serializer1.Deserialize(Of Dictionary(Of String, Object))(des1)

                ' Acceder a los valores del JSON deserializado 
                If result1.ContainsKey("result") Then
                    Dim resultado As Dictionary(Of String, Object) = CType(result1("result"), Dictionary(Of String, Object))
                    ' Verificar si existe la clave "control" dentro de "result" 
                    If resultado.ContainsKey("control") Then
                        ' DirectCast needs the deserialized value to be an Integer. Any other type
                        ' raises an exception, and the Catch turns it into "".
                        Dim control As Integer = DirectCast(resultado("control"), Integer)
                        ' The Integer becomes text through implicit conversion, with no padding:
                        ' 1234 gives "1234".
                        numControlSTR = control
                    End If
                End If

            End If

            Return numControlSTR

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Sends a GET request with the bearer token and returns the raw body only when the status is
    ''' 200. It adds no status prefix, unlike PostComProcesar. Other success codes blank the result,
    ''' and HTTP errors or connection failures raise a WebException that the Catch turns into "".
    ''' </summary>
    Friend Function GETComProcesar(ByVal laadressStr As String, TokenBearer As String) As String
        Try
            Dim url As String = laadressStr
            Dim json4 As New StringBuilder
            json4.Clear()

            Dim request As WebRequest = WebRequest.Create(url)
            request.Method = "GET"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)

            Dim respostaServidor As String = ""

            ' Tagerror stays 1 unless the status is exactly 200, so a 204 reply also ends as "".
            Dim Tagerror As Byte = 1 'En cero el proceso indica que no hay error
            Dim response As WebResponse = request.GetResponse()
            Dim cStatus = CType(response, HttpWebResponse).StatusCode
            If cStatus = 200 Then
                Dim readdata As New StreamReader(response.GetResponseStream())
                Dim datareaded As String = readdata.ReadToEnd()
                respostaServidor = datareaded
                Tagerror = 0
            End If


            If Tagerror = 1 Then respostaServidor = "" 'El proceso indica que hay error


            Return respostaServidor

        Catch ex As Exception

            Return ""

        End Try

    End Function


    ''' <summary>
    ''' Posts an empty body to "series/list" and reads only the first series in the result. It shows
    ''' that series' last control number and strong id in a message box and returns True. Any
    ''' non-"201" reply returns False, and so does an exception while deserializing or reading the
    ''' first element.
    ''' </summary>
    Private Function ObtenerCorrelativos() As Boolean

        If UrlLink = "" Then AbrirConfLocal()


        Dim strMessage As String = "199|Error no Identificado"
        Dim dataD As New StringBuilder
        dataD.Clear()

        ' The token is loaded or renewed before the request, because the header needs it.
        If UniToken = "" Then ObtenerTokenValid()

        Dim adressStr As String = UrlLink & "series/list"
        Dim respuestaGET As String = PostComProcesar(adressStr, dataD.ToString, UniToken)

        Dim resultBoll As Boolean = False

        Dim partesD() As String = Split(respuestaGET & "|", "|")
        Try

            ' PostComProcesar maps HTTP 200 to the prefix "201", so this is the only success test.
            If partesD(0) = "201" Then
                Dim des1 As String = partesD(1)

                Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
                Dim rootObject As RootObject = serializer.Deserialize(Of RootObject)(des1)

                ' Acceder a los datos.
                Dim hasErrors As Boolean = rootObject.hasErrors
                Dim strongId1 As String = rootObject.result(0).strongId
                Dim Name1 As String = rootObject.result(0).name
                Dim calculatedByCompany As Boolean = rootObject.result(0).calculatedByCompany
                Dim lastControlNumberUsed As String = rootObject.result(0).lastControlNumberUsed

                ' A modal message box reports the result, so this check is meant to run from the
                ' user interface.
                MsgBox("Correlativo: " & lastControlNumberUsed.ToString & vbNewLine & "Stronf ID: " & strongId1.ToString,
                       vbInformation, "Respuesta Satisfactoria")

                resultBoll = True
            End If

            Return resultBoll

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' A Friend entry point that forwards to the private series query.
    ''' </summary>
    Friend Function CheckCorrelativos() As Boolean
        Return ObtenerCorrelativos()
    End Function
    Friend Function GetLinkDefault() As String
        Return llinkkDefault
    End Function

    ''' <summary>
    ''' Reads the configuration file under RutaMain and EmpFolder and returns all of its lines
    ''' joined with no separator. It returns "" when the file does not exist or reading fails. Line
    ''' breaks are lost, so the stored text is expected on one line, as Save_ConfDfacture writes it.
    ''' </summary>
    Function OpenConfDfacture() As String
        Dim archivo As Object
        archivo = RutaMain.ToString & EmpFolder & "Servicios\confUNidiL_Key.dll"

        Try
            If My.Computer.FileSystem.FileExists(archivo) = False Then
                Return ""
            End If
            Dim DatosaGuardar As String = ""

            ' Uses the fixed file number 1, the same one that Save_ConfDfacture and
            ' Save_TokenLokal use. None of these may run while another one holds that number open.
            FileOpen(1, archivo, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Do While Not EOF(1)
                DatosaGuardar = DatosaGuardar + LineInput(1)
            Loop

            FileClose(1)

            Return DatosaGuardar

        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the configuration file with the given text on a single line and returns False if
    ''' opening or writing throws. The text must follow the "||" field layout that AbrirConfLocal
    ''' splits.
    ''' </summary>
    Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim archivo As Object
        archivo = RutaMain.ToString & EmpFolder & "Servicios\confUNidiL_Key.dll"

        Try
            ' OpenMode.Output truncates any existing file, so the previous configuration is
            ' replaced completely.
            FileOpen(1, archivo, OpenMode.Output)
            PrintLine(1, (toprint))
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)

            Return False
        End Try
    End Function



    ''' <summary>
    ''' Sets the captions and combo items of the Fact_digi_config form. The exact combo strings
    ''' added here are the values AbrirConfLocal compares configuration fields 3 to 5 against, so
    ''' any change in wording must be made in both places.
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
        ' The fourth combo is cleared and left empty, with its caption set to "No definido".
        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()

    End Sub

    ''' <summary>
    ''' Builds a body carrying the given control number and sends it through PostComProcesar.
    ''' AdministraResultadoLoc then decides success, and the method returns "201|" or "199|"
    ''' followed by LocalAnswer.
    ''' </summary>
    Friend Function AnularInvoice(NroControl As String) As String
        Dim respuestaF As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        If UniToken = "" Then AbrirConfLocal()

        Dim strMessage As String = "199|Error no Identificado"
        Dim dataD As New StringBuilder
        dataD.Clear()
        dataD.Append("{""Control"":""" & NroControl & """}")


        Dim adressStr As String = ""
        Dim respuestaGET As String = PostComProcesar(adressStr, dataD.ToString, UniToken)

        ' Must directly follow the request, because AdministraResultadoLoc fills LocalAnswer,
        ' which the next lines read.
        If AdministraResultadoLoc(respuestaGET) Then
            strMessage = "201|" & LocalAnswer
        Else
            strMessage = "199|" & LocalAnswer
        End If


        Return strMessage

    End Function

    ''' <summary>
    ''' Requests e-mail notification of a document that was already issued. It returns "&lt;service
    ''' text&gt;|true" only when the last entry in the reply's "information" array is the exact
    ''' queued-notification message, and returns an error text followed by "|false" otherwise.
    ''' </summary>
    Friend Function EnviarEmailInvoice(ntipodoc As String, nnumber As String, emailstr As String) As String


        Dim strMessage As String = "199|Error no Identificado"
        If UrlLink = "" Then AbrirConfLocal()
        If UniToken = "" Then ObtenerTokenValid()
        Dim DocType As String = "FA"
        ' "NCD" maps to "NC" and "NDB" to "ND"; every other code, including an empty one, is sent
        ' as "FA".
        If ntipodoc = "NCD" Then DocType = "NC"
        If ntipodoc = "NDB" Then DocType = "ND"


        Dim dataD As New StringBuilder
        dataD.Clear()
        ' The number is inserted without quotes, so nnumber must be numeric text for the JSON to
        ' parse. The series is fixed as "0", and emailstr becomes the only element of the emails
        ' array.
        dataD.Append("{""serie"":""0"",""documenttype"":""" & DocType & """,""number"":" & nnumber & ",""emails"":[""" & emailstr & """]}")


        Dim adressStr As String = UrlLink & "documents/notified"
        Dim respuestaGET As String = PostComProcesar(adressStr, dataD.ToString, UniToken)

        Dim partesD() As String = Split(respuestaGET & "|", "|")
        Dim respTexto As String = ""

        Try

            If partesD(0) = "201" Then
                Dim des1 As String = partesD(1)

                '-------------deserializando objetos
                Dim serializer1 As New System.Web.Script.Serialization.JavaScriptSerializer()
                Dim result1 As Dictionary(Of String, Object) = serializer1.Deserialize(Of Dictionary(Of String, Object))(des1)

                ' Acceder a los valores del JSON deserializado 
                If result1.ContainsKey("information") Then
                    Dim resultado As ArrayList = CType(result1("information"), ArrayList)
                    ' Each pass overwrites respTexto, so only the last message counts. A
                    ' non-string element makes the loop throw, and the Catch returns the error
                    ' text.
                    For Each elemento As String In resultado
                        Dim control As String = elemento
                        respTexto = control
                    Next
                End If

            End If

            Dim rzTxt As String = "Error el anviar correo|false"
            ' This is an exact comparison with the service's Spanish wording; any other wording,
            ' or a change in case or accents, counts as a failure.
            If respTexto = "Documento encolado para notificación" Then
                rzTxt = respTexto & "|true"
            End If

            Return rzTxt

        Catch ex As Exception
            Return "Error el enviar correo|false"
        End Try

    End Function

    ''' <summary>
    ''' Interprets a reply from PostComProcesar and fills LocalAnswer. On "201" with hasErrors
    ''' False, it stores "res|result|False|information|success|0" and returns True, where res is
    ''' "true" only if result is non-empty. Every other reply stores a fixed failure line, shows a
    ''' warning box and returns False. An empty input keeps the default text and returns False with
    ''' no dialog. The method has no Try, so a 201 body that RootObjectx cannot deserialize raises
    ''' the exception to the caller.
    ''' </summary>
    Friend Function AdministraResultadoLoc(ByVal errltexto As String) As Boolean

        ' The default has nine fields; the success and failure texts set below have six.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then
            Return False
        End If

        ' The trailing "|" keeps partesD(1) valid for replies without a separator, such as "199"
        ' alone.
        Dim partesD() As String = Split(errltexto & "|", "|")

        Dim resD() As String = Split(Replace(Replace(partesD(1) & StrDup(8, ","), "{", ""), "}", ""), ",")
        ' result1 is only ever assigned True, so any reply that does not return True above falls
        ' into the failure branch below.
        Dim result1 As Boolean = True
        If partesD(0) = "201" Then

            Dim rJsonString As String = partesD(1)
            Dim serializer1 As New System.Web.Script.Serialization.JavaScriptSerializer()
            Dim rootObject As RootObjectx = serializer1.Deserialize(Of RootObjectx)(rJsonString)

            Dim hasErrors As Boolean = rootObject.hasErrors
            Dim result As String = rootObject.result


            Dim informationR As String = ""

            Dim sucessR As String = ""

            ' Messages are joined with no separator, so "a" and "b" become "ab".
            If Not rootObject.information Is Nothing Then
                For Each item As String In rootObject.information
                    informationR += item
                Next
            End If

            If Not rootObject.success Is Nothing Then
                For Each item As String In rootObject.success
                    sucessR += item
                Next
            End If


            Dim res11 As String = "false"
            ' A reply with no errors but an empty result still counts as success, with "false" as
            ' the first field.
            If Not hasErrors And result <> "" Then res11 = "true"

            If Not hasErrors Then
                ' For example, result "X" with information ["ok"] and no success entries gives
                ' "true|X|False|ok||0"; the Boolean concatenates as "False".
                LocalAnswer = res11 & "|" & result & "|" & hasErrors & "|" & informationR & "|" & sucessR & "|0"
                Return True
            End If

        End If


        If result1 Then

            ' The failure text keeps the same six-field order as the success text, so callers can
            ' split both in the same way.
            LocalAnswer = "false||" & True & "|" & "error|" & "sucesos|0"

            ' The modal dialog stops the calling thread until the user closes it, even when the
            ' caller only wanted the return value.
            MsgBox("Error " & "", vbExclamation, "Resultado con Errores")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Returns the piece at index nint of a colon-separated text, or "". Appending ":" makes the
    ''' index just past the last piece return "" instead of throwing: ("a:b",1) gives "b", ("a:b",2)
    ''' gives "", and ("a:b",3) throws and the Catch returns "".
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, nint As Integer) As String

        Dim partes() As String = Split(alm & ":", ":")
        Try

            Return partes(nint)
        Catch ex As Exception
            Return ""
        End Try


    End Function

    ''' <summary>
    ''' POSTs paramSTR as UTF-8 JSON with a bearer header. It returns "201|body" for HTTP 200 and
    ''' "code|body" for any other status that does not throw. Exceptions, which include HTTP error
    ''' statuses and connection failures, become "199|number description". Callers therefore test
    ''' only the "201" prefix. An empty token still sends the header "Bearer ", which is how the
    ''' login is called.
    ''' </summary>
    Private Function PostComProcesar(ByVal laadressStr As String, ByVal paramSTR As String, TokenBearer As String) As String
        Try
            Dim url As String = laadressStr
            Dim request As WebRequest = WebRequest.Create(url)
            request.Method = "POST"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)

            Dim json As String = New String(paramSTR)
            Dim encoding As New System.Text.UTF8Encoding()
            Dim jsonBytes As Byte() = encoding.GetBytes(json)

            ' The body must be written and the stream closed before GetResponse, which sends the
            ' request.
            Using dataStream As Stream = request.GetRequestStream()
                dataStream.Write(jsonBytes, 0, jsonBytes.Length)
            End Using

            Dim response As WebResponse = request.GetResponse()

            Dim respostaServidor As String = ""

            Dim retornoHTTPCode As Integer = CType(response, HttpWebResponse).StatusCode


            Dim readdata As New StreamReader(response.GetResponseStream())
            Dim datareaded As String = readdata.ReadToEnd()


            ' Status 200 is rewritten as "201", so a reply "{...}" with status 200 is returned as
            ' "201|{...}".
            If retornoHTTPCode = 200 Then
                respostaServidor = "201|" & datareaded
            Else
                respostaServidor = retornoHTTPCode & "|" & datareaded
            End If


            Return respostaServidor


        Catch ex As Exception

            ' A 401 to a call that carried a token means the service no longer takes it, whatever
            ' its stored expiry says, in any runtime language: the expiry is cleared so that a new
            ' login replaces the cached token for the next call. This request is not retried, and
            ' the login itself, which carries no token, does not log in again.
            If TokenBearer <> "" AndAlso InStr(Err.Description, "(401)") > 0 Then
                DateExpireToken = ""
                ObtenerTokenValid()
            End If

            ' Err carries the number and message of the exception caught here, so callers see the
            ' message text after "199|".
            Return "199|" & Err.Number & " " & Err.Description

        End Try

    End Function

    ''Local Config Unidigital
    Function AbrirConfLocal() As Boolean
        ' Splits the configuration text on "||". Fewer than nine fields returns False without
        ' changing any field. The URL is read from field 19, so the text needs at least twenty
        ' fields. With fewer, that index throws after the user, password and series are already
        ' assigned, and the Catch returns False with UrlLink unchanged.
        Try
            Dim partes() As String = Split(OpenConfDfacture(), "||")
            If UBound(partes) < 8 Then
                Return False
            End If

            UserUnidig = partes(0)
            PassUniDig = partes(1)
            ' Val keeps only the leading number before the value is stored as text, so "001"
            ' becomes "1", "12A" becomes "12" and "" becomes "0". The series name on the service
            ' must match this form for strongIdTemp to be found at login.
            strongIdSeries = Val(partes(2))
            UrlLink = partes(19)

            EnviarEmailconFct = 0
            ' Fields 3 to 5 must match the ListarConfOptions combo texts exactly; any other text
            ' leaves the option off.
            If partes(3) = "Enviar Email al cliente" Then EnviarEmailconFct = 1
            ItemsDeatails = False
            If partes(4) = "Enviar Items del documento" Then ItemsDeatails = True
            EnviarSmsconFct = 0
            If partes(5) = "Enviar SMS al cliente" Then EnviarSmsconFct = 1

            Return True

        Catch ex As Exception
            ' Closes file number 1 in case OpenConfDfacture's reading left it open.
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the first character of an identity number as its type code, or "V" when that
    ''' character is a digit. "J123" gives "J", "12345" gives "V", and "" gives "" because
    ''' IsNumeric("") is False.
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ndato As String) As String
        Dim tp As String = Left(ndato, 1)
        If IsNumeric(tp) Then tp = "V"
        Return tp
    End Function

    ''' <summary>
    ''' Returns True when a usable token exists. It first loads the token file if UniToken is empty,
    ''' and accepts that token while its stored expiry is still in the future. Otherwise it logs in
    ''' with the user name and the password transformed by Correo's CodificarSHA512, stores the
    ''' accessToken, picks the series and template from the reply, sets the expiry eight hours ahead
    ''' and writes everything to the token file. A failed login returns False and leaves the cached
    ''' fields as they were.
    ''' </summary>
    Private Function ObtenerTokenValid() As Boolean

        If UniToken = "" Then Open_TokenLokal()

        Dim keyTRUE As Boolean = False
        If UniToken <> "" Then
            If ValidodoXfecha(DateExpireToken) Then
                keyTRUE = True
            Else
                keyTRUE = False
            End If
        End If

        ' The configuration is loaded only here and only when the user is empty, so a valid cached
        ' token is returned without it.
        If UserUnidig = "" Then AbrirConfLocal()

        If keyTRUE Then
            Return True
        Else
            Dim emData As New Correo
            Dim dataD As New StringBuilder
            dataD.Clear()

            dataD.Append("{""UserName"":""" & UserUnidig & """,""Password"":""" & emData.CodificarSHA512(PassUniDig) & """}")

            Dim SetURL As String = UrlLink & "user/login"
            ' The login passes an empty token, so the 401 handling in PostComProcesar does not
            ' start another login from inside a login.
            Dim respostaGET As String = PostComProcesar(SetURL, dataD.ToString, "")
            Dim partesD() As String = Split(respostaGET & "|", "|")
            Dim PStexto As Boolean = False
            Try
                If partesD(0) = "201" Then
                    Dim rJsonString As String = partesD(1).Trim()
                    Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()

                    ' Asegúrate de que estás deserializando el JSON completo
                    Dim resultDictionary As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(rJsonString)

                    ' Ahora procesa el diccionario
                    If resultDictionary.ContainsKey("accessToken") Then
                        UniToken = CType(resultDictionary("accessToken"), String)
                    End If

                    ' Only strongId is used from each series. strongIdTemp is updated when a
                    ' series name equals strongIdSeries; with no match it keeps its earlier value.
                    ' The Integer and Boolean casts throw if the reply carries other types, and
                    ' the Catch then returns False.
                    If resultDictionary.ContainsKey("series") AndAlso TypeOf resultDictionary("series") Is System.Collections.ArrayList Then
                        Dim series As ArrayList = CType(resultDictionary("series"), ArrayList)

                        For Each item In series
                            If TypeOf item Is Dictionary(Of String, Object) Then
                                Dim serieDict As Dictionary(Of String, Object) = CType(item, Dictionary(Of String, Object))

                                Dim serieData As New SerieData

                                If serieDict.ContainsKey("name") Then serieData.Name = CType(serieDict("name"), String)
                                If serieDict.ContainsKey("templateId") Then serieData.TemplateId = CType(serieDict("templateId"), Integer)
                                If serieDict.ContainsKey("strongId") Then serieData.StrongId = CType(serieDict("strongId"), String)
                                If serieDict.ContainsKey("lastControlNumberUsed") Then serieData.LastControlNumberUsed = CType(serieDict("lastControlNumberUsed"), Integer)
                                If serieDict.ContainsKey("calculatedByCompany") Then serieData.CalculatedByCompany = CType(serieDict("calculatedByCompany"), Boolean)
                                If serieDict.ContainsKey("controlNumberAssignmentType") Then serieData.ControlNumberAssignmentType = CType(serieDict("controlNumberAssignmentType"), Integer)

                                If serieData.Name = strongIdSeries Then strongIdTemp = serieData.StrongId

                            End If
                        Next
                    End If

                    ' Verificar si existe la clave "templates" y si es una lista de diccionarios
                    If resultDictionary.ContainsKey("templates") AndAlso TypeOf resultDictionary("templates") Is ArrayList Then
                        Dim templates As ArrayList = CType(resultDictionary("templates"), ArrayList)

                        For Each item In templates
                            If TypeOf item Is Dictionary(Of String, Object) Then
                                Dim templateDict As Dictionary(Of String, Object) = CType(item, Dictionary(Of String, Object))

                                ' Crear un nuevo objeto TemplateData 
                                Dim templateData As New TemplateData()

                                ' Asignar valores desde el diccionario 
                                If templateDict.ContainsKey("name") Then templateData.Name = CType(templateDict("name"), String)
                                If templateDict.ContainsKey("description") Then templateData.Description = CType(templateDict("description"), String)
                                If templateDict.ContainsKey("isThird") Then templateData.IsThird = CType(templateDict("isThird"), Boolean)
                                If templateDict.ContainsKey("created") Then templateData.Created = CType(templateDict("created"), String)

                                ' Each template overwrites plantillaIdTemp, so the last template
                                ' in the list wins.
                                plantillaIdTemp = templateData.Name

                            End If
                        Next
                    End If


                    Dim actualF As System.DateTime
                    actualF = Date.Now
                    ' The expiry is computed locally as eight hours after the login and does not
                    ' come from the service. A login at 22:30:00 stores the next day's 06:30:00;
                    ' "HH" keeps the 24-hour form that ValidodoXfecha parses back.
                    Dim nhoras1 As Integer = 8


                    Dim fechasumada As DateTime = actualF.AddHours(nhoras1)

                    Dim formato As String = "yyyy-MM-dd HH:mm:ss"
                    Dim fechaEnText As String = fechasumada.ToString(formato)


                    DateExpireToken = fechaEnText


                    ' The token file is rewritten only after a successful login, together with the
                    ' series and template found in this reply.
                    Save_TokenLokal(UniToken, DateExpireToken, strongIdTemp, plantillaIdTemp)

                    PStexto = True


                End If

                Return PStexto
            Catch ex As Exception
                Return False
            End Try
        End If


    End Function


    ''' <summary>
    ''' Writes one line "N|token|expiry|strongId|template" to the token file under RutaLocal, which
    ''' is a different root from the configuration file's RutaMain. The leading "N" is field 0, and
    ''' Open_TokenLokal skips it.
    ''' </summary>
    Private Function Save_TokenLokal(ByVal toprint As String, Ndatel As String, NnombreStrongID As String, NamePLantilla As String) As Boolean
        Dim archivo As String = RutaLocal.ToString & EmpFolder & "Servicios\LocltokUnidigit.dll"
        Try
            FileOpen(1, archivo, OpenMode.Output)
            PrintLine(1, ("N|" & toprint & "|" & Ndatel & "|" & NnombreStrongID & "|" & NamePLantilla))
            FileClose(1)
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads the token, expiry, series strong id and template name from the token file into the
    ''' shared fields. It returns False when the file is absent or reading or splitting throws.
    ''' </summary>
    Private Function Open_TokenLokal() As Boolean

        Dim archivo As String = RutaLocal.ToString & EmpFolder & "Servicios\LocltokUnidigit.dll"

        If Not My.Computer.FileSystem.FileExists(archivo) Then Return False

        Try
            Dim myFile As New StreamReader(archivo,
                                       System.Text.Encoding.UTF8)
            Dim MyStr As String = ""
            Dim MyStr2 As String = ""
            Do
                MyStr = myFile.ReadLine
                ' Lines are joined with no separator, matching the single line that
                ' Save_TokenLokal writes.
                If Not MyStr Is Nothing Then MyStr2 = MyStr2 + MyStr

            Loop Until MyStr Is Nothing

            myFile.Close()
            myFile.Dispose()

            ' The two extra pipes let short content still fill the first fields. "N|tok" becomes
            ' "N|tok||": UniToken becomes "tok" and the expiry becomes "", and index 4 then
            ' throws, so the method returns False. ObtenerTokenValid then finds the expiry empty
            ' and logs in again.
            Dim partes() As String = Split(MyStr2 & StrDup(2, "|"), "|")
            UniToken = partes(1)
            DateExpireToken = partes(2)
            strongIdTemp = partes(3)
            plantillaIdTemp = partes(4)

            Return True

        Catch ex As Exception

            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns True only when the text parses with CDate under the current culture and the time it
    ''' gives is later than now. An empty or unparsable text returns False, which forces a new
    ''' login.
    ''' </summary>
    Function ValidodoXfecha(ndatel As String) As Boolean
        ''YYY-MM-DD
        Dim bolLocal2 As Boolean = True

        If ndatel = "" Then Return False

        Try

            Dim fechaMayor As Date = CDate(ndatel)

            Dim fechaMenor As Date = Date.Now

            If fechaMenor < fechaMayor Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Routes a document by Idtipoc. Codes 3 and 4 go to ProcesaGuiaDespacho and every other code
    ''' goes to ProcesaDocInvoice, and the chosen method's "201|"/"199|" text is returned unchanged.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Nserie As String, Obji As Object,
                                   MontoTotalPropio As Double, MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double,
                                   prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String,
                                   Nemail As String, clintiTerceros As String, ciiTerceros As String,
                                   FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double,
                                   MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                   BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NroCtrlDev As String, NmontoIGTF As Double, NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String
        Dim resumenR As String = ""

        If Idtipoc = 3 Or Idtipoc = 4 Then

            ' For dispatch guides, vendedor, Transporte, CajasBul and MensajeNuevo are reused as
            ' origin name, origin address, destination name and destination address. The
            ' third-party customer fields are not passed on.
            Dim norigen As String = vendedor
            Dim norigenAddress As String = Transporte
            Dim ndestino As String = CajasBul
            Dim ndestinoAddress As String = MensajeNuevo
            Dim nMotivo As String = "Tralado entre Ubicaciones"

            resumenR = ProcesaGuiaDespacho(Idtipoc, Nrft, NrofctAfectada, det_Pago,
                                       Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc,
                                       prRec, Tot_Recargo, Cond_pago, clinti, cii, Ndireccione,
                                       Ntelefcliente, Nemail, FechaEmite, FechaVence, norigen, norigenAddress, ndestino, ndestinoAddress, nMotivo,
                                       MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount, BasesImpoThrids,
                                       TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)

        Else


            resumenR = ProcesaDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal,
                                      prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail, clintiTerceros, ciiTerceros,
                                      FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum,
                                      BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)


        End If

        Return resumenR
    End Function


    ''' <summary>
    ''' Issues and approves an invoice, credit note or debit note. It draws the next number from
    ''' AumentarNumbers and builds item, third-party and header JSON, with every amount sent both in
    ''' the chosen currency and in VES. It then posts to "documents/createandapprove" and returns
    ''' "201|" or "199|" followed by LocalAnswer. A rejected document returns its number through
    ''' DisminuirNumbers. Early exits return a message with no status prefix when no number can be
    ''' drawn.
    ''' </summary>
    Friend Function ProcesaDocInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object,
                                   MontoTotalPropio As Double, MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double,
                                   prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String,
                                   Nemail As String, clintiTerceros As String, ciiTerceros As String,
                                   FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double,
                                   MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                   BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NroCtrlDev As String, NmontoIGTF As Double, NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String

        ' Only new documents, with Nrft "0", are accepted; a reprint request is refused before any
        ' number is drawn.
        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If


        ' The customer e-mail is required because it is sent as EmailTo.
        If Nemail = "" Then

            Return "199|Es necesario un correo válido"

        End If

        Dim respuestaF As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim numdocFInt As String = ""
        Dim numControlInt As String = ""
        ' An empty phone is sent as "0".
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim typeDoc As String = "FA"

        If UrlLink = "" Then AbrirConfLocal()

        If UniToken = "" Then ObtenerTokenValid()
        Dim msgAfecte As String = ""

        ' Idtipoc 1 is a credit note using counter letter "b", 2 is a debit note using "c", and
        ' any other code is an invoice using "a". The same letter is used to return the number on
        ' failure.
        If Idtipoc = 1 Then
            typeDoc = "NC"
            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("b")
                numControlInt = NroCtrlDev
                ' A zero from AumentarNumbers means no number was allocated, so the method stops
                ' before anything is sent.
                If NCreditoGeneral = 0 Then

                    Return respuestaF
                End If

            Else
                NCreditoGeneral = Nrft

            End If

            numdocFInt = NCreditoGeneral

            ' msgAfecte adds the affected document number with its own trailing comma. It is
            ' placed just before Details in the final JSON, and invoices leave it empty.
            msgAfecte = """AffectedDocumentNumber"":""" & NrofctAfectada & ""","


        ElseIf Idtipoc = 2 Then
            typeDoc = "ND"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c")
                numControlInt = NroCtrlDev
                If NDebitogeneral = 0 Then
                    Return respuestaF
                End If
            Else
                NDebitogeneral = Nrft

            End If

            numdocFInt = NDebitogeneral
            msgAfecte = """AffectedDocumentNumber"":""" & NrofctAfectada & ""","

        Else
            typeDoc = "FA"
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a")
                ' The invoice counter is compared with the text "0" rather than the number 0.
                If NFacturaGeneral = "0" Then
                    Return respuestaF
                End If

            Else
                NFacturaGeneral = Nrft

            End If

            numdocFInt = NFacturaGeneral


        End If

        ' Numeric numbers are padded to eight digits, so "123" becomes "00000123". Text that is
        ' not numeric is sent as given.
        If IsNumeric(numdocFInt) Then numdocFInt = Format(Val(numdocFInt), "00000000")

        Dim TipoMoneda As String = "VES"
        Dim ndecimal As Integer = 2
        Dim montoTipo As Integer = 1
        ' The currency code stays "VES" unless NtipoMOnedaX equals the text of Monex1 or Monex2.
        ' In that case the first three characters of that text become the Currency value.
        If NtipoMOnedaX = Monex1.ToString Then
            montoTipo = 2
            ndecimal = 4
            TipoMoneda = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            montoTipo = 3
            ndecimal = 4
            TipoMoneda = Left(Monex2.ToString, 3)
        End If

        Dim strMessage As String = "199|Error no Identificado"
        Dim numeroFact As String = ""

        ' IGTF is a fixed 3 percent of NmontoIGTF, so a base of 100 gives 3.
        Dim porcentAgeIGTF As Double = 3 'Tasa Est. del IGTF
        Dim totalIGTF As Double = NmontoIGTF * porcentAgeIGTF / 100


        Dim dataD As New StringBuilder
        Dim dataD2 As New StringBuilder
        Dim dataD3 As New StringBuilder
        Dim dataD4 As New StringBuilder


        dataD2.Length = 0
        dataD3.Length = 0
        dataD4.Length = 0


        Dim cls_Listados As New Prod_listados

        Dim sumalosDesctEE As Double = 0
        ''LA metodología es agrupar los PAGos Divisas con distinte Método de Pago

        Dim Concpymts As Boolean = False

        ''Pagos propio en divsas
        If Cond_pago Then
            If Concpymts Then dataD3.Append(",")
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & """}")

            Concpymts = True

        End If

        'pagos Terceros 
        If MontosPagados(0) > 0 Then
            If Concpymts Then dataD3.Append(",")
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(0)) & """}")
            Concpymts = True
        End If

        If MontosPagados(1) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(1).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(1) & ")"

            ' For example, slot 1 with 50 and detail "Ref 77" gives {"forma":"<category 2> (Ref
            ' 77)","valor":...}.
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(2) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(1)) & """}")
            Concpymts = True
        End If
        If MontosPagados(2) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(2).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(2) & ")"

            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(3) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(2)) & """}")
            Concpymts = True
        End If
        If MontosPagados(3) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(3).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(3) & ")"
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(4) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(3)) & """}")
            Concpymts = True
        End If

        If MontosPagados(4) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(4).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(4) & ")"
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(10) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(4)) & """}")
            Concpymts = True
        End If

        If MontosPagados(5) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(5).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(5) & ")"
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(6) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(5)) & """}")
            Concpymts = True
        End If

        If MontosPagados(6) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(6).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(6) & ")"
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(5) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(6)) & """}")
            Concpymts = True
        End If
        If MontosPagados(7) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(7).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(7) & ")"
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(7) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(7)) & """}")
            Concpymts = True
        End If

        ' Slot 8 is not examined. Slots 3 and 9 both use category 4, and slots 4 and 10 both use
        ' category 10.
        If MontosPagados(9) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(9).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(9) & ")"
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(4) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(9)) & """}")
            Concpymts = True
        End If

        If MontosPagados(10) > 0 Then
            If Concpymts Then dataD3.Append(",")
            Dim xCOn2 = ""
            If MontosPagadosDet(10).Length > 1 Then xCOn2 = " (" & MontosPagadosDet(10) & ")"
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(10) & xCOn2 & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(10)) & """}")
            Concpymts = True
        End If

        ' When no payment was appended, a single category-0 entry for the whole own total is used;
        ' Concpymts is still False here, so no comma is added first.
        If dataD3.Length = 0 Then
            If Concpymts Then dataD3.Append(",")
            dataD3.Append("{""forma"":""" & cls_Listados.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & """}")

            Concpymts = True
        End If


        ''DETALLE DE PRODUCTOS DE LA FACTURA : Grid
        Dim GridIt As System.Windows.Forms.DataGridView = CType(Obji, System.Windows.Forms.DataGridView)
        ' Obji must be a DataGridView. The code reads column 0 as quantity, 1 as operation code, 2
        ' as description, 3 as unit price, 5 as tax name, 13 as product type and 16 as a
        ' percentage taken off the line amount. A comma separates each item after the first.
        For i1 As Integer = 0 To GridIt.Rows.Count - 1
            If i1 > 0 Then dataD2.Append(",")

            ' The numeric tax rate is looked up from the tax name text in column 5.
            Dim MiTasaXI As Double = DevTaxNowValorDbl(GridIt.Item(5, i1).Value)

            Dim miReca As Double = 0
            If IsNumeric(GridIt.Item(16, i1).Value) Then miReca = GridIt.Item(16, i1).Value


            Dim cantidadtotal As Double = My_Formati(CDbl(GridIt.Item(0, i1).Value), 3, 0)
            Dim preciototal As Double = My_Formati(CDbl(GridIt.Item(3, i1).Value), decTot, 0)
            Dim MontoTotalnet As Double = My_Formati(preciototal * cantidadtotal, decTot, 0) 'total 
            ' The column-16 percentage of the line amount is removed from the taxable amount
            ' before the discount and surcharge are applied.
            Dim miImpuesto As Double = My_Formati(MontoTotalnet * miReca / 100, decTot, 0)
            Dim ImponibleT As Double = My_Formati(MontoTotalnet - miImpuesto, decTot, 0)
            Dim imDesc As Double = My_Formati(ImponibleT * prdes / 100, decTot, 0)
            Dim imRecargo As Double = My_Formati(ImponibleT * prRec / 100, decTot, 0)


            ' Both the discount and the surcharge are subtracted from the taxable amount. Quantity
            ' 2 at price 50 gives 100; with column 16 empty and prdes 10, 10 is taken off, leaving
            ' 90. A rate of 16 then gives 14.4 as TaxAmount and 104.4 as TotalAmount.
            ImponibleT = My_Formati(ImponibleT - (imDesc + imRecargo), decTot, 0)
            Dim IvaT As Double = My_Formati((miImpuesto + imDesc - imRecargo), decTot, 0)
            sumalosDesctEE += imDesc
            Dim montExempt As Double = 0
            Dim isexemptBool As String = "true"
            ' A zero rate leaves the tax at 0 and marks the item IsExempt "true". Any positive
            ' rate computes the tax on the taxable amount and sends "false".
            If MiTasaXI > 0 Then
                montExempt = My_Formati(ImponibleT * MiTasaXI / 100, decTot, 0)
                isexemptBool = "false"
            End If


            Dim notddecarmerc As String = ""

            Dim valDecAsoc As Integer = 1
            If Val(GridIt.Item(13, i1).Value) = 1 Or Val(GridIt.Item(13, i1).Value) = 5 Then valDecAsoc = 1


            Dim CodeTaxSTR As String = "G"
            ' Maps the column-5 tax name to the codes E, G, R, A, P and P for DevTaxNameSTR(0) to
            ' (5); a name that matches none keeps "G".
            Select Case GridIt.Item(5, i1).Value
                Case DevTaxNameSTR(0)
                    CodeTaxSTR = "E"
                Case DevTaxNameSTR(1)
                    CodeTaxSTR = "G"
                Case DevTaxNameSTR(2)
                    CodeTaxSTR = "R"
                Case DevTaxNameSTR(3)
                    CodeTaxSTR = "A"
                Case DevTaxNameSTR(4)
                    CodeTaxSTR = "P"
                Case DevTaxNameSTR(5)
                    CodeTaxSTR = "P"
            End Select
            ''Formatos variables import

            Dim taxbase As Double = ImponibleT
            Dim taxtotalamount As Double = taxbase + montExempt
            Dim itemtotalamount As Double = taxtotalamount

            ' Every item amount goes through LTmonedaCH with the exchange rate and currency, and
            ' all item values are sent as quoted strings. The header below sends its amounts as
            ' bare numbers.
            dataD2.Append("{""Description"":""" & ReemP(GridIt.Item(2, i1).Value) & " " & notddecarmerc & """,""Quantity"":""" & PrepararMontosDBLparaDB(cantidadtotal) & """,""UnitPrice"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, preciototal, NtipoMOnedaX)) & """,""Amount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, ImponibleT, NtipoMOnedaX)) & """,""TaxCode"":""" & CodeTaxSTR & """,""TaxAmount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, montExempt, NtipoMOnedaX)) & """,""AmountPlusDiscount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, taxbase, NtipoMOnedaX)) & """,""TaxPercent"":""" & MiTasaXI & """,""IsExempt"":""" & isexemptBool & """,""OperationCode"":""" & ReemP(GridIt.Item(1, i1).Value) & """,""ProductType"":""" & valDecAsoc & """,""TotalAmount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, itemtotalamount, NtipoMOnedaX)) & """")

            ' When part of the total belongs to a third party, every item carries that party's
            ' code, identity and name. The identity loses its leading letter: "J12345" is sent as
            ' code "J" and registry "12345", and "12345" as "V" and "12345".
            If MontoTotalThirds > 0 Then

                Dim tipoCeduladThirds As String = GetTipoCedulaCustomer(ciiTerceros)
                Dim CiiSinTipoCedThirds As String = ciiTerceros
                If CiiSinTipoCedThirds <> "" AndAlso Not IsNumeric(CiiSinTipoCedThirds.Substring(0, 1)) Then
                    CiiSinTipoCedThirds = CiiSinTipoCedThirds.Substring(1, CiiSinTipoCedThirds.Length - 1)
                End If

                dataD2.Append(",""FiscalRegistryThirdCode"":""" & tipoCeduladThirds & """,""FiscalRegistryThird"":""" & CiiSinTipoCedThirds & """,""NameThird"":""" & clintiTerceros & """")
            End If
            dataD2.Append("}")

        Next


        ' dataD4 holds the third-party exempt, tax, base and total amounts in both converted and
        ' VES form, and ends with "IsThird":true and a trailing comma so it can sit just before
        ' Details. It stays empty when there is no third-party amount.
        If MontoTotalThirds > 0 Then

            ''********************'BUILD JSON3
            dataD4.Length = 0
            dataD4.Append("""ExemptAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(4), NtipoMOnedaX)) & ",""TaxAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmountThirds(0), NtipoMOnedaX)) & ",""TaxBaseThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(0), NtipoMOnedaX)) & ",""TaxPercentThird"":" & PrepararMontosDBLparaDB(Iva1) & ",""ExemptAmountThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(4)) & ",""TaxAmountThirdVES"":" & PrepararMontosDBLparaDB(TaxAmountThirds(0)) & ",""TaxBaseThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(0)) & ",""TaxPercentThirdVES"":" & PrepararMontosDBLparaDB(Iva1) & ",""TotalThirdVES"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalThirds, NtipoMOnedaX)) & ",""IsThird"":true,")


        End If
        ''***************LA Metodolgia es que van dos block de propiedades
        ''1) Se duplican las propieades con los montos en Divisas 

        'BUILD JSON Final

        Dim tipoCedulad As String = GetTipoCedulaCustomer(cii)
        ' The customer identity is split the same way as the third party's: the type code goes to
        ' FiscalRegistryCode and the rest to FiscalRegistry.
        Dim CiiSinTipoCed As String = cii
        If CiiSinTipoCed <> "" AndAlso Not IsNumeric(CiiSinTipoCed.Substring(0, 1)) Then
            CiiSinTipoCed = CiiSinTipoCed.Substring(1, CiiSinTipoCed.Length - 1)
        End If


        dataD.Length = 0

        ' BasesImpo and TaxAmount are read by position: 0 is the general rate, 1 the reduced and 2
        ' the sumptuary, and BasesImpo(4) is the exempt amount. Each amount appears twice, once
        ' converted by LTmonedaCH and once as given with a "VES" suffix. Total and GrandTotal are
        ' both MontoTotalPropio, and the IGTF values appear only in their own fields. msgAfecte
        ' and dataD4 bring their own commas, so leaving them empty keeps the JSON valid.
        dataD.Append("{""SerieStrongId"":""" & strongIdTemp & """,""DocumentType"":""" & typeDoc & """,""Number"":""" & numdocFInt & """,""EmissionDateAndTime"":""" & FechaEmisionIso(FechaEmite) & """" & ",""Name"":""" & JsonTexto(clinti) & """,""FiscalRegistryCode"":""" & tipoCedulad & """,""FiscalRegistry"":""" & CiiSinTipoCed & """" & ",""Address"":""" & JsonTexto(Ndireccione) & """,""Phone"":""" & Ntelefcliente & """" & ",""EmailTo"":""" & Nemail & """" & ",""PaymentType"":""" & det_Pago & """" & ",""Currency"":""" & TipoMoneda & """" & ",""PreviousBalance"":" & CStr(0) & ",""Discount"":" & CStr(0) & ",""ExemptAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(4), NtipoMOnedaX)) & ",""TaxBase"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) & ",""TaxAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(0), NtipoMOnedaX)) & ",""TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & ",""TaxPercentReduced"":" & PrepararMontosDBLparaDB(Iva2) & ",""TaxPercentSumptuary"":" & PrepararMontosDBLparaDB(Iva3) & ",""TaxBaseReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) & ",""TaxAmountReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(1), NtipoMOnedaX)) & ",""TaxBaseSumptuary"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(2), NtipoMOnedaX)) & ",""TaxAmountSumptuary"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(2), NtipoMOnedaX)) & ",""Total"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & ",""IGTFBaseAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) & ",""IGTFAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, totalIGTF, NtipoMOnedaX)) & ",""IGTFPercentage"":" & PrepararMontosDBLparaDB(porcentAgeIGTF) & ",""GrandTotal"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & ",""AmountLetters"":""" & Num2Text(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """" & ",""ConversionCurrency"":""VES""" & ",""PreviousBalanceVES"":" & CStr(0) & ",""DiscountVES"":" & CStr(0) & ",""ExemptAmountVES"":" & PrepararMontosDBLparaDB(BasesImpo(4)) & ",""TaxBaseVES"":" & PrepararMontosDBLparaDB(BasesImpo(0)) & ",""TaxAmountVES"":" & PrepararMontosDBLparaDB(TaxAmount(0)) & ",""TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & ",""TaxPercentReducedVES"":" & PrepararMontosDBLparaDB(Iva2) & ",""TaxBaseReducedVES"":" & PrepararMontosDBLparaDB(BasesImpo(1)) & ",""TaxAmountReducedVES"":" & PrepararMontosDBLparaDB(TaxAmount(1)) & ",""TotalVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & ",""IGTFBaseAmountVES"":" & PrepararMontosDBLparaDB(NmontoIGTF) & ",""IGTFAmountVES"":" & PrepararMontosDBLparaDB(totalIGTF) & ",""GrandTotalVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & ",""AmountLettersVES"":""" & Num2Text(MontoTotalPropio) & """" & ",""ExchangeRate"":" & PrepararMontosDBLparaDB(ntasaCambioMoneda) & ",""SystemReference"":""" & PedNum & """" & ",""Note1"":""" & "" & """" & ",""Note2"":""" & "" & """" & ",""Note3"":""" & "" & """" & ",""Extra"":" & "{}" & ",""ShippingAddress"":""No addres""," & msgAfecte & dataD4.ToString & """Details"":[" & dataD2.ToString & "]}")


        Dim adressStr As String = UrlLink & "documents/createandapprove"
        Dim respuestaGET As String = PostComProcesar(adressStr, dataD.ToString, UniToken)

        ' On rejection the number drawn above goes back through DisminuirNumbers with the same
        ' letter; the guard at the top means Nrft is always "0" at this point.
        If AdministraResultadoLoc(respuestaGET) Then

            strMessage = "201|" & LocalAnswer
        Else
            strMessage = "199|" & LocalAnswer
            If Idtipoc = 1 Then
                If Nrft = "0" Then DisminuirNumbers("b")
            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then DisminuirNumbers("c")
            Else
                If Nrft = "0" Then DisminuirNumbers("a")
            End If
        End If

        Return strMessage
    End Function

    ''' <summary>
    ''' Issues and approves a dispatch guide. Both codes 3 and 4 are sent as "GD" and draw their
    ''' number with letter "d". Every amount is sent as 0, the exchange rate as 1 and the template
    ''' name as "SandboxGD". The origin and destination warehouses and the reason go in Extra. The
    ''' customer identity is sent whole, with no type code split off. It returns "201|" or "199|"
    ''' followed by LocalAnswer, and returns the number on rejection.
    ''' </summary>
    Friend Function ProcesaGuiaDespacho(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object,
                                   MontoTotalPropio As Double, MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double,
                                   prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String,
                                   Nemail As String, FechaEmite As String, FechaVence As String,
                                   norigen As String, norigenAddress As String, ndestino As String, ndestinoAddress As String, nMotivo As String,
                                   MontosPagados() As Double,
                                   MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer,
                                   BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NroCtrlDev As String, NmontoIGTF As Double, NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String

        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If

        If Nemail = "" Then
            Return "199|Es necesario un correo válido"
        End If


        Dim respuestaF As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim numdocFInt As String = ""
        Dim numControlInt As String = ""
        If Ntelefcliente = "" Then Ntelefcliente = "0"
        Dim typeDoc As String = "FA"

        If UrlLink = "" Then AbrirConfLocal()

        If UniToken = "" Then ObtenerTokenValid()
        Dim msgAfecte As String = ""

        ' Code 3 stores the drawn number in NNotadeEntrega and any other code in NGuiaDespacho;
        ' both draw from the same "d" counter.
        If Idtipoc = 3 Then
            typeDoc = "GD"
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("d")
                If NNotadeEntrega = 0 Then
                    Return respuestaF
                End If

            Else
                NNotadeEntrega = Nrft

            End If

            numdocFInt = NNotadeEntrega


        Else
            typeDoc = "GD"
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d")
                If NGuiaDespacho = 0 Then
                    Return respuestaF
                End If

            Else
                NGuiaDespacho = Nrft

            End If

            numdocFInt = NGuiaDespacho

        End If

        ' The number is padded to eight digits in the same way as for invoices.
        If IsNumeric(numdocFInt) Then numdocFInt = Format(Val(numdocFInt), "00000000")

        Dim TipoMoneda As String = "VES"
        Dim ndecimal As Integer = 2
        Dim montoTipo As Integer = 1
        If NtipoMOnedaX = Monex1.ToString Then
            montoTipo = 2
            ndecimal = 4
            TipoMoneda = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            montoTipo = 3
            ndecimal = 4
            TipoMoneda = Left(Monex2.ToString, 3)
        End If


        Dim strMessage As String = "199|Error no Identificado"
        Dim numeroFact As String = ""

        Dim porcentAgeIGTF As Double = 3 'Tasa Est. del IGTF
        Dim totalIGTF As Double = NmontoIGTF * porcentAgeIGTF / 100

        Dim dataD As New StringBuilder
        Dim dataD2 As New StringBuilder
        Dim dataD3 As New StringBuilder

        dataD2.Length = 0
        dataD3.Length = 0

        Dim cls_Listados As New Prod_listados

        Dim sumalosDesctEE As Double = 0

        ''DETALLE DE PRODUCTOS DE LA FACTURA : Grid
        Dim GridIt As System.Windows.Forms.DataGridView = CType(Obji, System.Windows.Forms.DataGridView)
        ' The line amounts are still computed for each row, but only the description, quantity and
        ' operation code reach the JSON; every amount field in an item is sent as 0.
        For i1 As Integer = 0 To GridIt.Rows.Count - 1
            If i1 > 0 Then dataD2.Append(",")

            Dim MiTasaXI As Double = DevTaxNowValorDbl(GridIt.Item(5, i1).Value)

            Dim miReca As Double = 0
            If IsNumeric(GridIt.Item(16, i1).Value) Then miReca = GridIt.Item(16, i1).Value


            Dim cantidadtotal As Double = My_Formati(CDbl(GridIt.Item(0, i1).Value), 3, 0)
            Dim preciototal As Double = My_Formati(CDbl(GridIt.Item(3, i1).Value), decTot, 0)
            Dim MontoTotalnet As Double = My_Formati(preciototal * cantidadtotal, decTot, 0) 'total BsS
            Dim miImpuesto As Double = My_Formati(MontoTotalnet * miReca / 100, decTot, 0)
            Dim ImponibleT As Double = My_Formati(MontoTotalnet - miImpuesto, decTot, 0)
            Dim imDesc As Double = My_Formati(ImponibleT * prdes / 100, decTot, 0)
            Dim imRecargo As Double = My_Formati(ImponibleT * prRec / 100, decTot, 0)


            ImponibleT = My_Formati(ImponibleT - (imDesc + imRecargo), decTot, 0)
            Dim IvaT As Double = My_Formati((miImpuesto + imDesc - imRecargo), decTot, 0)
            sumalosDesctEE += imDesc
            Dim montExempt As Double = 0
            Dim isexemptBool As String = "true"
            If MiTasaXI > 0 Then
                montExempt = My_Formati(ImponibleT * MiTasaXI / 100, decTot, 0)
                isexemptBool = "false"
            End If


            Dim notddecarmerc As String = ""

            dataD2.Append("{""Description"":""" & ReemP(GridIt.Item(2, i1).Value) & " " & notddecarmerc & """,""Quantity"":""" & PrepararMontosDBLparaDB(cantidadtotal) & """,""UnitPrice"":""" & CStr(0) & """,""Amount"":""" & CStr(0) & """,""TaxAmount"":""" & CStr(0) & """,""TaxPercent"":""" & CStr(0) & """,""IsExempt"":""false"",""OperationCode"":""" & ReemP(GridIt.Item(1, i1).Value) & """,""TotalAmount"":""" & CStr(0) & """}")

        Next


        dataD.Length = 0
        ' ExchangeRate is fixed at 1 and every amount at 0, while Currency still follows
        ' NtipoMOnedaX.
        dataD.Append("{""SerieStrongId"":""" & strongIdTemp & """,""DocumentType"":""" & typeDoc & """,""Number"":""" & numdocFInt & """,""EmissionDateAndTime"":""" & FechaEmisionIso(FechaEmite) & """" & ",""Name"":""" & JsonTexto(clinti) & """,""FiscalRegistry"":""" & cii & """" & ",""Address"":""" & JsonTexto(Ndireccione) & """,""Phone"":""" & Ntelefcliente & """" & ",""EmailTo"":""" & Nemail & """" & ",""PaymentType"":""" & det_Pago & """" & ",""TemplateName"":" & """SandboxGD""" & ",""Currency"":""" & TipoMoneda & """" & ",""ExemptAmount"":" & CStr(0) & ",""TaxBase"":" & CStr(0) & ",""TaxAmount"":" & CStr(0) & ",""TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & ",""Total"":" & CStr(0) & ",""ConversionCurrency"":""VES""" & ",""ExemptAmountVES"":" & CStr(0) & ",""TaxBaseVES"":" & CStr(0) & ",""TaxAmountVES"":" & CStr(0) & ",""TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & ",""TotalVES"":" & CStr(0) & ",""GrandTotalVES"":" & CStr(0) & ",""ExchangeRate"":" & CStr(1) & ",""Extra"":" & "{""OriginWarehouse"":" & "{""Name"":" & """" & norigen & """,""Address"":" & """" & norigenAddress & """}" & ",""ReceivingWarehouse"":" & "{""Name"":" & """" & ndestino & """,""Address"":" & """" & ndestinoAddress & """}" & ",""Reason"":" & """" & nMotivo & """}" & ",""Details"":[" & dataD2.ToString & "]}")

        Dim adressStr As String = UrlLink & "documents/createandapprove"
        Dim respuestaGET As String = PostComProcesar(adressStr, dataD.ToString, UniToken)

        ' Must directly follow the request, because LocalAnswer is read on the next lines.
        If AdministraResultadoLoc(respuestaGET) Then

            strMessage = "201|" & LocalAnswer
        Else
            strMessage = "199|" & LocalAnswer
            ' Numbers drawn with letter "d" go back with the same letter when the service rejects
            ' the guide.
            If Idtipoc = 3 Or Idtipoc = 4 Then
                If Nrft = "0" Then DisminuirNumbers("d")
            End If
        End If

        Return strMessage
    End Function

End Class
