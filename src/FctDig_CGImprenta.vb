' Talks to a remote digital-invoicing web service over JSON HTTP. It loads credentials, series,
' options and a base URL from a local configuration file, and gets a bearer token that it caches
' in a second local file. With these it submits invoices, credit and debit notes and dispatch
' guides built from a DataGridView plus totals passed in by the caller. Each request follows the
' same order: load configuration if UrlLink is empty, get a token if UniToken is empty, build the
' JSON by string concatenation, and send it through PostComProcesar, which returns "code|body".
' AdministraResultadoLoc then parses that reply into the shared LocalAnswer field, which the
' caller prefixes with 201 or 199. Document numbers are reserved locally before sending and handed
' back when the service rejects the document.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization
Public Class FctDig_CGImprenta

    'constructor de la clase
    Private RifEmisor As String = ModMain.RifEmpresa.ToString


    ''' <summary>
    ''' Bearer token sent with every service call. It is filled from the token file by
    ''' Open_TokenLokal or from a login by ObtenerTokenValid, and an empty value is what triggers
    ''' those loads in most methods.
    ''' </summary>
    Private UniToken As String
    ''' <summary>
    ''' Local expiry of UniToken as text in yyyy-MM-dd HH:mm:ss. It is set eight hours after a
    ''' successful login and checked by ValidodoXfecha before the token is reused.
    ''' </summary>
    Private DateExpireToken As String
    ''' <summary>
    ''' Configuration field 0. When it is empty, ObtenerTokenValid reloads the configuration before
    ''' building the login body.
    ''' </summary>
    Private UserUnidig As String
    ''' <summary>
    ''' Configuration field 1. It goes through Correo.CodificarSHA512 before it is sent at login.
    ''' </summary>
    Private PassUniDig As String
    ''' <summary>
    ''' Series identifier from configuration field 2. It is placed in the control-number URL and in
    ''' SerieStrongId of every created document.
    ''' </summary>
    Private strongIdTemp As String
    ''' <summary>
    ''' Set to 1 only when configuration field 3 equals the exact email option text that
    ''' ListarConfOptions puts in CmbM1.
    ''' </summary>
    Private EnviarEmailconFct As Byte
    Private EnviarSmsconFct As Byte
    ''' <summary>
    ''' True only when configuration field 4 equals the exact item option text offered in CmbM2.
    ''' </summary>
    Private ItemsDeatails As Boolean
    ''' <summary>
    ''' Base service address from configuration field 19. Endpoint paths are appended directly, so
    ''' the stored value must end with a slash; most methods call AbrirConfLocal first when it is
    ''' empty.
    ''' </summary>
    Private UrlLink As String
    Private llinkkDefault As String = "https://qa.unidigital.global/digitalinvoice-core/"
    ''' <summary>
    ''' Text from the last AdministraResultadoLoc call. Callers read it right after that call, so
    ''' two overlapping calls on one instance would overwrite each other's answer.
    ''' </summary>
    Private LocalAnswer As String = ""

    ''' <summary>
    ''' Returns True when a usable token is cached or a fresh login succeeds. It makes no other
    ''' request to the service.
    ''' </summary>
    Friend Function CheckConnectionion() As Boolean


        Return ObtenerTokenValid()

    End Function
    ''' <summary>
    ''' Asks the service for the control number assigned to a document of type ntipoDoc and number
    ''' ndoc in the configured series. It returns that number as text, or an empty string on a
    ''' non-201 code, on a reply without result.control, or on any parse failure.
    ''' </summary>
    Friend Function ObtenerNroControl(ntipoDoc As String, ndoc As String) As String

        If UrlLink = "" Then
            AbrirConfLocal()
        End If

        Dim myAnswer As String
        Dim Nresponse As String = "199|Error no Identificado"
        Dim contentCorreos As New System.Text.StringBuilder
        contentCorreos.Clear()
        If UniToken = "" Then
            ObtenerTokenValid()
        End If

        ' Blocks the calling thread for one second on every call, before the request is sent.
        Threading.Thread.Sleep(1000)

        ' Example: with series S1, type FA and number 00000012, the path ends in
        ' documents/serie/S1/type/FA/number/00000012/anulled/false. The request is a POST with an
        ' empty body.
        Dim Furlx As String = UrlLink & "documents/serie/" & strongIdTemp & "/type/" & ntipoDoc & "/number/" & ndoc & "/anulled/false"
        Dim RespLocal As String = PostComProcesar(Furlx, "", UniToken)
        Dim nControl As String = ""
        ' Appending a pipe guarantees that index 1 exists even when PostComProcesar returns a bare
        ' code. Any text after a pipe inside the body is not part of index 1.
        Dim ResToParse() As String = Split(RespLocal & "|", "|")
        Try
            ' PostComProcesar reports HTTP 200 as 201, so this test means the server answered 200.
            If ResToParse(0) = "201" Then
                Dim strResponse As String = ResToParse(1)
                Dim serializer9 As New JavaScriptSerializer()
                Dim LLaResp9 As Dictionary(Of String, Object) = serializer9.Deserialize(Of Dictionary(Of String, Object))(strResponse)
                Dim hasErrors9 As Boolean
                If LLaResp9.ContainsKey("result") Then
                    Dim result As Dictionary(Of String, Object) = CType(LLaResp9("result"), Dictionary(Of String, Object))
                    If result.ContainsKey("control") Then
                        ' JavaScriptSerializer yields Integer for whole JSON numbers that fit in
                        ' one. Any other value type makes DirectCast throw, and the catch then
                        ' returns an empty string.
                        Dim CtrlValor As Integer = DirectCast(result("control"), Integer)
                        nControl = CtrlValor
                    End If
                End If

            End If
            myAnswer = nControl
        Catch ex As Exception
            myAnswer = ""
        End Try
        Return myAnswer
    End Function
    ''' <summary>
    ''' Sends a GET with the bearer header and returns the body only when the status is 200. Any
    ''' other outcome, including an exception, yields an empty string.
    ''' </summary>
    Friend Function GETComProcesar(laadressStr As String, TokenBearer As String) As String
        Dim ntexto As String
        Try
            Dim adressStr As String = laadressStr
            Dim contentCorreos As New StringBuilder
            contentCorreos.Clear()
            Dim request As WebRequest = WebRequest.Create(adressStr)
            request.Method = "GET"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            Dim rTexto As String = ""
            ' Stays 1 unless a 200 body was read; the check after the Using block turns that case
            ' into an empty result.
            Dim nCheck As Byte = 1
            Using response As WebResponse = request.GetResponse()

            Dim httpResponse As HttpWebResponse = CType(response, System.Net.HttpWebResponse)
            Dim IsResponse = CType(httpResponse.StatusCode, Integer)


            If IsResponse = 200 Then
                Dim dataStream As Stream = response.GetResponseStream()
                Dim reader As StreamReader = New StreamReader(dataStream)
                Dim Resp As String = reader.ReadToEnd()
                rTexto = Resp
                nCheck = 0
            End If
            End Using

            If nCheck = 1 Then
                rTexto = ""
            End If
            ntexto = rTexto
        Catch ex As Exception
            ntexto = ""
        End Try
        Return ntexto
    End Function

    ''' <summary>
    ''' Lists the account's series and shows the last used control number and identifier of the
    ''' first series in a message box. It returns True only when all of that succeeds. An empty
    ''' result list makes result(0) throw, which gives False.
    ''' </summary>
    Private Function ObtenerCorrelativos() As Boolean

        If UrlLink = "" Then
            AbrirConfLocal()
        End If

        Dim myAnswer As Boolean
        Dim Nresponse As String = "199|Error no Identificado"
        Dim contentCorreos As New System.Text.StringBuilder
        contentCorreos.Clear()

        If UniToken = "" Then
            ObtenerTokenValid()
        End If

        Dim Furlx As String = UrlLink & "series/list"
        ' The body sent is the text of the empty builder, so the request carries no JSON.
        Dim RespLocal As String = PostComProcesar(Furlx, contentCorreos.ToString, UniToken)
        Dim nSucces As Boolean = False
        Dim ResToParse() As String = Split(RespLocal & "|", "|")
        Try
            If ResToParse(0) = "201" Then
                Dim strResponse As String = ResToParse(1)
                Dim serializer As New JavaScriptSerializer()
                Dim dd As RootObject = serializer.Deserialize(Of RootObject)(strResponse)
                Dim hasErrors As Boolean = dd.hasErrors
                Dim strongId As String = dd.result(0).strongId
                Dim name As String = dd.result(0).name
                Dim calculatedByCompany As Boolean = dd.result(0).calculatedByCompany
                Dim lastControlNumberUsed As String = dd.result(0).lastControlNumberUsed
                MsgBox("Correlativo: " & lastControlNumberUsed & vbCrLf & "Stronf ID: " & strongId, MsgBoxStyle.Information + vbOKOnly, "Respuesta Satisfactoria")

                nSucces = True
            End If
            myAnswer = nSucces
        Catch ex As Exception
            myAnswer = False
        End Try
        Return myAnswer

    End Function

    Friend Function CheckCorrelativos() As Boolean

        Return ObtenerCorrelativos()

    End Function
    Friend Function GetLinkDefault() As String
        Return llinkkDefault
    End Function
    ''' <summary>
    ''' Reads the whole configuration file into one string, joining its lines without separators. It
    ''' returns an empty string when the file is absent or unreadable, which AbrirConfLocal then
    ''' rejects as having too few fields.
    ''' </summary>
    Public Function OpenConfDfacture() As String

        Dim fname As Object = ModMain.RutaMain.ToString & ModMain.EmpFolder & "Servicios\confUNidiL_Key.dll"
        Try
            If My.Computer.FileSystem.FileExists(fname) = False Then
                Return ""
            End If
            Dim DatosLinea As String = ""
            ' File number 1 is also used by Save_ConfDfacture and Save_TokenLokal, so none of
            ' these may run while another still holds it open.
            FileSystem.FileOpen(1, fname, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(1)
                DatosLinea = DatosLinea & LineInput(1)
            Loop
            FileSystem.FileClose(1)
            Return DatosLinea
        Catch ex As Exception
            ' Closing in the catch keeps number 1 from staying open after a failed read, which
            ' would make the next FileOpen on it fail.
            FileSystem.FileClose(1)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Replaces the configuration file with toprint followed by a line break. It returns False if
    ''' opening, writing or closing throws.
    ''' </summary>
    Public Function Save_ConfDfacture(toprint As String) As Boolean

        Dim fname As Object = ModMain.RutaMain.ToString & ModMain.EmpFolder & "Servicios\confUNidiL_Key.dll"
        Try

            FileSystem.FileOpen(1, fname, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
            FileSystem.PrintLine(1, toprint)
            FileSystem.FileClose(1)

            Return True
        Catch ex As Exception
            FileSystem.FileClose(1)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Fills the labels and option combos of the Fact_digi_config form. The combo texts are the
    ''' exact strings AbrirConfLocal compares with configuration fields 3 to 5, so changing one here
    ''' without the other breaks the match.
    ''' </summary>
    Friend Sub ListarConfOptions()

        Fact_digi_config.Lbldet1.Text = "Usuario"
        Fact_digi_config.Lbldet2.Text = "Contraseña"
        Fact_digi_config.Lbldet3.Text = "StrongId Serie"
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
        ' The seventh label is marked as undefined and its combo is left empty.
        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()

    End Sub


    ''' <summary>
    ''' Sends the control number in a JSON body and returns 201 or 199 joined to LocalAnswer, in the
    ''' same shape the create methods use.
    ''' </summary>
    Friend Function AnularInvoice(NroControl As String) As String

        Dim msgRespuesta As String = "Error de proceso de facturaçión al recuperar el numero de Documento"

        If UniToken = "" Then
            AbrirConfLocal()
        End If
        Dim Nresponse As String = "199|Error no Identificado"
        Dim contentCorreos As New StringBuilder
        contentCorreos.Clear()

        contentCorreos.Append("{""Control"":""" & JsonTexto(NroControl) & """}")

        Dim Fxurl As String = ""
        Dim RespLocal As String = PostComProcesar(Fxurl, contentCorreos.ToString, UniToken)
        If AdministraResultadoLoc(RespLocal) Then
            Nresponse = "201|" & LocalAnswer
        Else
            Nresponse = "199|" & LocalAnswer
        End If
        Return Nresponse

    End Function

    ''' <summary>
    ''' Asks the service to queue a notification email for one document. It returns "message|true"
    ''' only when the last information text equals the service's queued message; every other case
    ''' returns an error text ending in |false.
    ''' </summary>
    Friend Function EnviarEmailInvoice(ntipodoc As String, nnumber As String, emailstr As String) As String


        Dim Nresponse As String = "199|Error no Identificado"
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If UniToken = "" Then
            ObtenerTokenValid()
        End If
        ' Example: NCD becomes NC, NDB becomes ND, and every other code, including an empty one,
        ' becomes FA.
        Dim strTipoDoc As String = "FA"
        If ntipodoc = "NCD" Then
            strTipoDoc = "NC"
        ElseIf ntipodoc = "NDB" Then
            strTipoDoc = "ND"
        End If

        Dim contentCorreos As New StringBuilder
        contentCorreos.Clear()
        ' The number is written without quotes, so nnumber must be numeric text for the JSON to be
        ' valid. The series is fixed to 0, and only one address is sent.
        contentCorreos.Append("{""serie"":""0"",""documenttype"":""" & strTipoDoc & """,""number"":" & nnumber & ",""emails"":[""" & JsonTexto(emailstr) & """]}")

        Dim Furlx As String = UrlLink & "documents/notified"
        Dim RespLocal As String = PostComProcesar(Furlx, contentCorreos.ToString, UniToken)
        Dim ResToParse() As String = Split(RespLocal & "|", "|")
        Dim nMsgtext As String = ""
        Try
            If ResToParse(0) = "201" Then
                Dim strResponse As String = ResToParse(1)
                Dim serializer As New JavaScriptSerializer()
                Dim LLaResp As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(strResponse)
                Dim hasErrors As Boolean
                If LLaResp.ContainsKey("information") Then
                    Dim ArrayFails As ArrayList = CType(LLaResp("information"), ArrayList)
                    ' Each element overwrites nMsgtext, so only the last information entry decides
                    ' the outcome.
                    For Each item In ArrayFails
                        Dim element As String = item
                        nMsgtext = element
                    Next
                End If

            End If

            Dim nmessageT As String = "Error el anviar correo|false"
            If nMsgtext = "Documento encolado para notificación" Then
                nmessageT = nMsgtext & "|true"
            End If
            Return nmessageT

        Catch ex As Exception
            Return "Error el enviar correo|false"
        End Try

    End Function
    ''' <summary>
    ''' Parses a "code|body" reply from PostComProcesar. On a 201 whose hasErrors is false it stores
    ''' "flag|result|False|information|success|0" in LocalAnswer and returns True. Otherwise it
    ''' stores a fixed error line, shows a message box and returns False.
    ''' </summary>
    Friend Function AdministraResultadoLoc(errltexto As String) As Boolean
        ' Kept when the input is empty, so a create call then returns 199|199|Sin datos recibidos
        ' followed by zeros.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then
            Return False
        End If

        Dim RespLocalArray() As String = Split(errltexto & "|", "|")
        Dim RespArrayBill() As String = Split(Replace(Replace(RespLocalArray(1) & StrDup(8, ","), "{", ""), "}", ""), ",")

        Dim hasErrors As Boolean = True
        If RespLocalArray(0) = "201" Then
            Dim strResponse As String = RespLocalArray(1)
            Dim serializer As New JavaScriptSerializer()
            ' The code reads hasErrors, result, information and success from RootObjectx, joining
            ' the last two lists without separators.
            Dim G1 As RootObjectx = serializer.Deserialize(Of RootObjectx)(strResponse)
            Dim hasErrorsR As Boolean = G1.hasErrors
            Dim ResultRes As String = G1.result
            Dim information As String = ""
            If G1.information IsNot Nothing Then
                For Each item In G1.information
                    Dim element As String = item
                    information += element
                Next
            End If
            Dim success As String = ""
            If G1.success IsNot Nothing Then
                For Each item In G1.success
                    Dim element As String = item
                    success += element
                Next
            End If
            Dim myRes As String = "false"

            ' Example: hasErrors false with result X and information a gives LocalAnswer
            ' true|X|False|a||0. An empty result makes the first field false, but True is still
            ' returned.
            If Not hasErrorsR And ResultRes <> "" Then
                myRes = "true"
            End If
            If hasErrorsR = False Then
                LocalAnswer = myRes & "|" & ResultRes & "|" & hasErrorsR & "|" & information & "|" & success & "|0"

                Return True

            End If

        End If

        ' hasErrors is set to True above and never changed, so every path that reaches this point
        ' ends with the error line and a message box.
        If hasErrors = True Then
            LocalAnswer = "false||" & True & "|error|sucesos|0"
            MsgBox("Error ", MsgBoxStyle.Exclamation, "Resultado con Errores")
            Return False

        Else
        End If

    End Function

    ''' <summary>
    ''' Returns the nint-th colon-separated part of alm, or an empty string when nint is out of
    ''' range. Example: "a:b" gives b for 1; for 2 it gives the empty part added by the appended
    ''' colon; for 5 it throws inside and returns an empty string.
    ''' </summary>
    Friend Function DevStrSecond(alm As String, nint As Integer) As String

        Dim MatrDatos() As String = Split(alm & ":", ":")
        Try
            Return MatrDatos(nint)
        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' POSTs paramSTR as UTF-8 JSON with a bearer header and returns "code|body". HTTP 200 is
    ''' reported as 201, and any other status that does not throw keeps its own number.
    ''' </summary>
    Private Function PostComProcesar(laadressStr As String, paramSTR As String, TokenBearer As String) As String

        Dim myAnswer As String

        Try
            Dim adressStr As String = laadressStr
            Dim request As WebRequest = WebRequest.Create(adressStr)
            request.Method = "POST"
            request.ContentType = "application/json;charset=utf-8"
            request.Headers.Add("Authorization", "Bearer " & TokenBearer)
            Dim postData As String = New [String](paramSTR)

            Dim encoding As System.Text.UTF8Encoding = New System.Text.UTF8Encoding()
            Dim byteData As Byte() = encoding.GetBytes(postData)
            ' Obtener el Stream de almacenaje de dicha petici—n
            Using postStream As Stream = request.GetRequestStream()
                postStream.Write(byteData, 0, byteData.Length)
            End Using
            ' Obtener la respuesta
            Using response As WebResponse = request.GetResponse()

            Dim respostringX As String = ""
            Dim httpResponse As HttpWebResponse = CType(response, System.Net.HttpWebResponse)
            Dim aa = CType(httpResponse.StatusCode, Integer)

            Dim dataStream As Stream = response.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(dataStream)
            Dim Resp As String = reader.ReadToEnd()

            If aa = 200 Then
                respostringX = "201|" & Resp
            Else
                ' HttpWebRequest.GetResponse throws WebException for 4xx and 5xx statuses, so
                ' those answers reach the catch and come back as 199 rather than through this
                ' branch.
                respostringX = aa & "|" & Resp
            End If
            myAnswer = respostringX
            End Using


        Catch ex As Exception
            ' The text compared is the localized .NET message for a 401. A new token is fetched
            ' when a bearer was sent, but this request is not repeated and still returns 199.
            If Err.Description = "Error en el servidor remoto: (401) No autorizado." And TokenBearer <> "" Then
                ObtenerTokenValid()
            End If
            ' Every exception, including a 401 that triggered a new login, produces a 199 result,
            ' which callers treat as failure.
            myAnswer = "199|" & Err.Number & " " & Err.Description
        End Try

        Return myAnswer

    End Function

    ''' <summary>
    ''' Loads credentials, series, the three send options and the base URL from the configuration
    ''' text, split on double pipes. It returns False when fewer than nine fields are found or any
    ''' step throws.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean


        Try
            Dim DatosLocales() As String
            DatosLocales = Split(OpenConfDfacture, "||")
            If UBound(DatosLocales) < 8 Then
                Return False
            End If
            UserUnidig = DatosLocales(0)
            PassUniDig = DatosLocales(1)
            strongIdTemp = DatosLocales(2)
            ' The base URL sits in field 19, so the stored line needs at least twenty fields for
            ' loading to finish.
            UrlLink = DatosLocales(19)
            EnviarEmailconFct = 0
            If DatosLocales(3) = "Enviar Email al cliente" Then
                EnviarEmailconFct = 1
            End If
            ItemsDeatails = False
            If DatosLocales(4) = "Enviar Items del documento" Then
                ItemsDeatails = True
            End If

            EnviarSmsconFct = 0
            If DatosLocales(5) = "Enviar SMS al cliente" Then
                EnviarSmsconFct = 1
            End If

            Return True

        Catch ex As Exception
            FileSystem.FileClose(1)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Classifies a customer identifier into 1, 2 or 3. Example: "V-12.345.678" cleans to
    ''' V12345678, which has nine characters and stays 1. "J-12345678-9" cleans to ten characters
    ''' with a letter first and gives 3. "P1234567890" gives 2. An empty value becomes "0" and gives
    ''' 1.
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ndato As String) As Byte

        Dim NCiParam As String = ndato

        Dim OKnCi As String = ndato
        If OKnCi = "" Then
            OKnCi = "0"
        End If
        ' Dashes, dots and spaces are removed before the first character and the length are
        ' tested, so punctuation never counts toward the nine-character limit.
        OKnCi = Replace(OKnCi, "-", "")
        OKnCi = Replace(OKnCi, ".", "")
        OKnCi = Trim(OKnCi)
        OKnCi = Replace(OKnCi, " ", "")

        Dim Ci_escogen As Byte = 1
        If OKnCi <> "" Then
            Dim lacedula As String = Left(OKnCi, 1)
            If Not IsNumeric(lacedula) Then
                If OKnCi.Length > 9 Then
                    Ci_escogen = 3
                    If lacedula = "P" Then
                        Ci_escogen = 2
                    End If
                End If
            End If
        End If

        Return Ci_escogen

    End Function


    ''' <summary>
    ''' Returns True when a cached token is still within its local expiry. Otherwise it logs in,
    ''' caches the new token for eight hours, and returns whether that login worked.
    ''' </summary>
    Private Function ObtenerTokenValid() As Boolean

        If UniToken = "" Then
            ' Reading the token file first lets a token outlive the instance and survive program
            ' restarts.
            Open_TokenLokal()
        End If
        Dim myAnswer As Boolean

        Dim fflagToken As Boolean = False
        If UniToken <> "" Then
            If ValidodoXfecha(DateExpireToken) Then
                fflagToken = True
            Else
                fflagToken = False
            End If
        End If
        ' Configuration is loaded before the login body and URL are built, since both depend on
        ' it.
        If UserUnidig = "" Then
            AbrirConfLocal()
        End If

        If fflagToken = True Then
            myAnswer = True
        Else
            Dim sbite As New Correo
            Dim contentCorreos As New StringBuilder
            contentCorreos.Clear()
            ' The user name is escaped by JsonTexto, while the password goes through
            ' Correo.CodificarSHA512 and its output is sent in place of the stored value.
            contentCorreos.Append("{""UserName"":""" & JsonTexto(UserUnidig) & """,""Password"":""" & sbite.CodificarSHA512(PassUniDig) & """}")

            Dim Furlx As String = UrlLink & "user/login"

            ' Sending an empty bearer keeps PostComProcesar from calling this method again on a
            ' 401, so a failing login cannot recurse.
            Dim RespLocal As String = PostComProcesar(Furlx, contentCorreos.ToString, "")
            Dim ResToParse() As String = Split(RespLocal & "|", "|")
            Dim Resfinal As Boolean = False
            Try
                If ResToParse(0) = "201" Then

                    Dim strResponse As String = ResToParse(1).Trim
                    Dim serializer As New JavaScriptSerializer()
                    Dim LLaResp As Dictionary(Of String, Object) = serializer.Deserialize(Of Dictionary(Of String, Object))(strResponse)
                    ' A reply without accessToken makes the dictionary indexer throw
                    ' KeyNotFoundException, which the catch turns into False.
                    UniToken = LLaResp("accessToken")

                    Dim horaLocal As Date = Date.Now
                    Dim NHoraMas As Integer = 8
                    ' Expiry is computed locally as eight hours from now: a login at 09:00 stores
                    ' 17:00 of the same day, whatever lifetime the server grants.
                    Dim FechaFinalReop As Date = horaLocal.AddHours(NHoraMas)
                    Dim textFehanOper As String = "yyyy-MM-dd HH:mm:ss"
                    Dim fechaDownload As String = FechaFinalReop.ToString(textFehanOper)
                    DateExpireToken = fechaDownload
                    Save_TokenLokal(UniToken, DateExpireToken)

                    Resfinal = True

                End If
                myAnswer = Resfinal
            Catch ex As Exception
                myAnswer = False
            End Try

        End If

        Return myAnswer

    End Function

    ''' <summary>
    ''' Overwrites the token file with one line, N|token|expiry. The leading N fills index 0, so
    ''' Open_TokenLokal finds the token at 1 and the date at 2.
    ''' </summary>
    Private Function Save_TokenLokal(toprint As String, Ndatel As String) As Boolean

        Dim fname As String = ModMain.RutaLocal.ToString & ModMain.EmpFolder & "Servicios\LocltokUnidigit.dll"
        Try
            FileSystem.FileOpen(1, fname, OpenMode.Output, OpenAccess.Default, OpenShare.Default)
            FileSystem.PrintLine(1, "N|" & toprint & "|" & Ndatel)
            FileSystem.FileClose(1)
            Return True
        Catch ex As Exception
            FileSystem.FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads every line of the token file joined together and splits it on pipes. The two extra
    ''' pipes guarantee that indexes 1 and 2 exist, so an empty file leaves both fields empty and
    ''' forces a new login.
    ''' </summary>
    Private Function Open_TokenLokal() As Boolean

        Dim strLine As String = ""
        Dim MyFileStr As String = ModMain.RutaLocal.ToString & ModMain.EmpFolder & "Servicios\LocltokUnidigit.dll"

        If My.Computer.FileSystem.FileExists(MyFileStr) = False Then
            Return False
        End If

        Try

            Dim r As StreamReader = New StreamReader(MyFileStr, System.Text.Encoding.UTF8)
            Dim strs As String = ""
            Do
                strs = r.ReadLine
                If Not (strs Is Nothing) Then strLine = strLine & strs
            Loop While Not (strs Is Nothing)
            r.Close()
            r.Dispose()

            Dim miMatris() As String
            miMatris = Split(strLine & StrDup(2, "|"), "|")
            UniToken = miMatris(1)
            DateExpireToken = miMatris(2)
            Return True


        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Converts ndatel to a Date using the current culture and returns True only while the present
    ''' moment is before it. An empty or unparsable value returns False, which makes
    ''' ObtenerTokenValid log in again.
    ''' </summary>
    Public Function ValidodoXfecha(ndatel As String) As Boolean

        Dim Resp As Boolean = True

        If ndatel = "" Then
            Return False
        End If

        Try
            '2020-07-09 09:56:20
            'yyyy-MM-dd HH:mm:ss
            Dim fechaUltimaWX As Date = ndatel
            Dim FactualWX As Date = Date.Now

            If FactualWX < fechaUltimaWX Then
                Return True
            End If

            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends types 3 and 4 to ProcesaGuiaDespacho and every other type to ProcesaDocInvoice,
    ''' returning their text unchanged.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Nserie As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String, Nemail As String, clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                                   NroCtrlDev As String, NmontoIGTF As Double,
                                                          NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String

        Dim NresulST As String = ""
        If Idtipoc = 3 Or Idtipoc = 4 Then
            Dim vendedorX As String = vendedor
            Dim TransporteX As String = Transporte
            Dim CajasBulX As String = CajasBul
            Dim MensajeNuevoX As String = MensajeNuevo
            Dim norigen As String = "Tralado entre Ubicaciones"
            NresulST = ProcesaGuiaDespacho(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail, FechaEmite, FechaVence, vendedorX, TransporteX, CajasBulX, MensajeNuevoX, norigen, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)
        Else
            NresulST = ProcesaDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji, MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, Ndireccione, Ntelefcliente, Nemail, clintiTerceros, ciiTerceros, FechaEmite, FechaVence, vendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo, PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NroCtrlDev, NmontoIGTF, NtipoMOnedaX, ntasaCambioMoneda)
        End If
        Return NresulST

    End Function

    ''' <summary>
    ''' Builds and submits an invoice (FA), a credit note (NC, Idtipoc 1) or a debit note (ND,
    ''' Idtipoc 2). It reserves the next local number, turns each grid row into a Details entry,
    ''' adds totals in the chosen currency and again in VES, and posts to
    ''' documents/createandapprove. If the service rejects the document, the reserved number is
    ''' given back.
    ''' </summary>
    Friend Function ProcesaDocInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String, Ntelefcliente As String, Nemail As String, clintiTerceros As String, ciiTerceros As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                                   NroCtrlDev As String, NmontoIGTF As Double,
                                                          NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String


        ' Only new documents pass, so every step after this runs with Nrft equal to "0".
        If Nrft <> "0" Then

            Return "199|Reimpresión No valida para este documento"
        End If
        ' An empty email stops the call before any number is reserved, so nothing needs to be
        ' given back.
        If Nemail = "" Then

            Return "199|Es necesario un correo válido"
        End If


        Dim msgRespuesta As String = "Error de proceso de facturación al recuperar el numero de Documento"
        Dim Ci_escogen As Byte = GetTipoCedulaCustomer(cii)

        Dim nNumDoc As String = ""
        Dim nControlRet As String = ""
        ' An empty phone is sent as 0.
        If Ntelefcliente = "" Then
            Ntelefcliente = "0"
        End If
        Dim StrTipodoc As String = "FA"
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If UniToken = "" Then
            ObtenerTokenValid()
        End If

        Dim arrayAfectado As String = ""

        If Idtipoc = 1 Then
            StrTipodoc = "NC"
            If Nrft = "0" Then
                ' AumentarNumbers with b reserves the next credit-note number. Zero means none was
                ' taken, and the method stops before anything is sent.
                NCreditoGeneral = AumentarNumbers("b"c)
                nControlRet = NroCtrlDev
                If CDbl(NCreditoGeneral) = 0 Then
                    Return msgRespuesta
                End If
            Else
                NCreditoGeneral = Nrft
            End If
            nNumDoc = NCreditoGeneral
            ' The trailing comma lets this fragment sit between Extra and the following fields;
            ' for invoices it stays empty.
            arrayAfectado = """AffectedDocumentNumber"":""" & JsonTexto(NrofctAfectada) & ""","
        ElseIf Idtipoc = 2 Then
            StrTipodoc = "ND"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c"c)
                nControlRet = NroCtrlDev
                If CDbl(NDebitogeneral) = 0 Then
                    Return msgRespuesta
                End If
            Else
                NDebitogeneral = Nrft
            End If
            nNumDoc = NDebitogeneral

            arrayAfectado = """AffectedDocumentNumber"":""" & JsonTexto(NrofctAfectada) & ""","
        Else
            StrTipodoc = "FA"

            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a"c)
                If NFacturaGeneral = "0" Then
                    Return msgRespuesta
                End If
            Else
                NFacturaGeneral = Nrft
            End If
            nNumDoc = NFacturaGeneral
        End If
        ' Example: 123 becomes 00000123. A non-numeric value is sent unchanged.
        If IsNumeric(nNumDoc) Then
            nNumDoc = Format(Val(nNumDoc), "00000000")
        End If
        Dim strTipoMoneda As String = "VES"

        Dim deciRec As Integer = 2
        Dim decitaza As Integer = 1
        ' The currency code is the first three characters of Monex1 or Monex2 when the selected
        ' currency equals either one; otherwise it is VES.
        If NtipoMOnedaX = Monex1.ToString Then
            decitaza = 2
            deciRec = 4
            strTipoMoneda = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            decitaza = 3
            deciRec = 4
            strTipoMoneda = Left(Monex2.ToString, 3)
        End If


        Dim Nresponse As String = "199|Error no Identificado"
        Dim RespostringX As String = ""


        Dim MontoIGTFf As Double = 3.0
        ' IGTF is a fixed 3 percent of NmontoIGTF: a base of 250 gives 7.5.
        Dim NmontoIGTF2 As Double = (NmontoIGTF * MontoIGTFf) / 100.0


        Dim bufferCorreo As New StringBuilder
        Dim bufferItems1 As New StringBuilder
        Dim bufferItems2 As New StringBuilder
        Dim bufferItems3 As New StringBuilder
        bufferItems1.Length = 0
        bufferItems2.Length = 0
        bufferItems3.Length = 0

        Dim FomasPagoItems As New Prod_listados
        Dim acum_Descuentos As Double = 0.0

        Dim conComa As Boolean = False
        ' Each payment becomes a forma/valor object. conComa inserts a comma only before entries
        ' after the first.
        If Cond_pago = True Then
            If conComa Then
                bufferItems2.Append(",")
            End If
            bufferItems2.Append("{""forma"":""" & FomasPagoItems.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & """}")
            conComa = True
        End If
        ' MontosPagados and MontosPagadosDet need at least eleven entries, and slot 8 is never
        ' read. Slots map to DevCategoriaMedioPagoSTR categories as 0 to 1, 1 to 2, 2 to 3, 3 to
        ' 4, 4 to 10, 5 to 6, 6 to 5, 7 to 7, 9 to 4 and 10 to 10.
        If MontosPagados(0) > 0 Then

            If conComa Then
                bufferItems2.Append(",")
            End If
            bufferItems2.Append("{""forma"":""" & FomasPagoItems.DevCategoriaMedioPagoSTR(1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(0)) & """}")
            conComa = True
        End If

        If MontosPagados(1) > 0 Then
            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            ' A detail of two or more characters is added in parentheses after the category name,
            ' as in "name (1234)". A one-character detail is dropped.
            If MontosPagadosDet(1).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(1) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(2) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(1)) & """}")
            conComa = True
        End If

        If MontosPagados(2) > 0 Then
            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(2).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(2) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(3) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(2)) & """}")
            conComa = True
        End If
        If MontosPagados(3) > 0 Then
            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(3).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(3) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(4) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(3)) & """}")
            conComa = True
        End If
        If MontosPagados(4) > 0 Then
            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(4).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(4) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(10) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(4)) & """}")
            conComa = True
        End If

        If MontosPagados(5) > 0 Then
            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(5).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(5) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(6) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(5)) & """}")
            conComa = True
        End If

        If MontosPagados(6) > 0 Then
            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(6).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(6) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(5) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(6)) & """}")
            conComa = True
        End If
        If MontosPagados(7) > 0 Then
            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(7).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(7) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(7) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(7)) & """}")
            conComa = True
        End If

        If MontosPagados(9) > 0 Then


            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(9).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(9) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(4) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(9)) & """}")
            conComa = True
        End If

        If MontosPagados(10) > 0 Then


            Dim str1 As String
            If conComa Then
                bufferItems2.Append(",")
            End If
            Dim segundoValor1 As String = ""
            If MontosPagadosDet(10).Length > 1 Then
                segundoValor1 = " (" & MontosPagadosDet(10) & ")"
            End If
            str1 = FomasPagoItems.DevCategoriaMedioPagoSTR(10) & segundoValor1
            bufferItems2.Append("{""forma"":""" & JsonTexto(str1) & """,""valor"":""" & PrepararMontosDBLparaDB(MontosPagados(10)) & """}")
            conComa = True
        End If


        ' When no payment was listed, the whole own amount falls back to category 0.
        If bufferItems2.Length = 0 Then
            If conComa Then
                bufferItems2.Append(",")
            End If
            bufferItems2.Append("{""forma"":""" & FomasPagoItems.DevCategoriaMedioPagoSTR(0) & """,""valor"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) & """}")
            conComa = True

        End If


        ' Obji must be a DataGridView, or the cast throws. Columns read: 0 quantity, 1 operation
        ' code, 2 description, 3 unit price, 5 the value passed to DevTaxNowValorDbl for the rate,
        ' and 16 a percentage taken out of the line amount.
        Dim ObjiGrid As DataGridView = CType(Obji, DataGridView)
        Dim Filas As Integer = ObjiGrid.Rows.Count - 1
        For fali As Integer = 0 To Filas Step 1


            If fali > 0 Then
                bufferItems1.Append(",")
            End If

            Dim impuestosCantidad As Double = DevTaxNowValorDbl(ObjiGrid(5, fali).Value)
            Dim ImpuestoPorcentaje As Double = 0.0

            If IsNumeric(ObjiGrid(16, fali).Value) Then
                ImpuestoPorcentaje = CDbl(ObjiGrid(16, fali).Value)

            End If

            ' Example: quantity 2, price 100 and column 16 at 16 give 200 less 32, or 168. With
            ' prdes 10 the discount of 16.8 leaves 151.2, and a rate of 16 then gives 24.192
            ' before My_Formati formats it to decTot places.
            Dim cant_pro As Double = My_Formati(CDbl(ObjiGrid(0, fali).Value), 3, 0)
            Dim Monto_dcto As Double = My_Formati(CDbl(ObjiGrid(3, fali).Value), decTot, 0)
            Dim cant_m_proforma As Double = My_Formati(Monto_dcto * cant_pro, decTot, 0)
            Dim Monto_taxxx As Double = My_Formati(cant_m_proforma * ImpuestoPorcentaje / 100.0, decTot, 0)
            Dim cant_m_proforma_cut As Double = My_Formati(cant_m_proforma - Monto_taxxx, decTot, 0)
            Dim monto_desc As Double = My_Formati(cant_m_proforma_cut * prdes / 100.0, decTot, 0)
            Dim monto_recargo As Double = My_Formati(cant_m_proforma_cut * prRec / 100.0, decTot, 0)
            ' The discount is subtracted from the net line amount and the surcharge is added to it.
            cant_m_proforma_cut = My_Formati(cant_m_proforma_cut - monto_desc + monto_recargo, decTot, 0)
            Dim Monto_taxxx_total As Double = My_Formati(Monto_taxxx + monto_desc - monto_recargo, decTot, 0)
            acum_Descuentos = acum_Descuentos + (monto_desc)
            Dim CantidadImpuestoSale As Double = 0
            Dim IsTaxsexisten As String = "true"
            ' IsExempt is sent as false only for rows with a positive rate; a zero or negative
            ' rate leaves the row marked exempt with no tax.
            If impuestosCantidad > 0 Then
                CantidadImpuestoSale = My_Formati(cant_m_proforma_cut * impuestosCantidad / 100.0, decTot, 0)
                IsTaxsexisten = "false"
            End If

            ' Description and operation code go through ReemP, and money values go through
            ' LTmonedaCH with the exchange rate and currency. TotalAmount is always 0.
            bufferItems1.Append("{""Description"":""" & ReemP(ObjiGrid(2, fali).Value) & """,""Quantity"":""" & PrepararMontosDBLparaDB(cant_pro) & """,""UnitPrice"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, Monto_dcto, NtipoMOnedaX)) & """,""Amount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, cant_m_proforma_cut, NtipoMOnedaX)) & """,""TaxAmount"":""" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, CantidadImpuestoSale, NtipoMOnedaX)) & """,""TaxPercent"":""" & impuestosCantidad & """,""IsExempt"":""" & IsTaxsexisten & """,""OperationCode"":""" & ReemP(ObjiGrid(1, fali).Value) & """,""TotalAmount"":""" & 0 & """")

            ' When any third-party total exists, every row carries the third party's registry and
            ' name.
            If MontoTotalThirds > 0 Then


                bufferItems1.Append(",""FiscalRegistryThird"":""" & JsonTexto(ciiTerceros) & """,""NameThird"":""" & JsonTexto(clintiTerceros) & """")

            End If

            bufferItems1.Append("}")
        Next

        ' Third-party totals use index 4 as the exempt base and index 0 as the taxed base and tax.
        ' Each field ends with a comma so that Details can follow.
        If MontoTotalThirds > 0 Then
            bufferItems3.Length = 0
            bufferItems3.Append("""ExemptAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(4), NtipoMOnedaX)) & ",")
            bufferItems3.Append("""TaxAmountThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmountThirds(0), NtipoMOnedaX)) & ",")
            bufferItems3.Append("""TaxBaseThird"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpoThrids(0), NtipoMOnedaX)) & ",")
            bufferItems3.Append("""TaxPercentThird"":" & PrepararMontosDBLparaDB(Iva1) & ",")

            bufferItems3.Append("""ExemptAmountThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(4)) & ",")
            bufferItems3.Append("""TaxAmountThirdVES"":" & PrepararMontosDBLparaDB(TaxAmountThirds(0)) & ",")
            bufferItems3.Append("""TaxBaseThirdVES"":" & PrepararMontosDBLparaDB(BasesImpoThrids(0)) & ",")
            bufferItems3.Append("""TaxPercentThirdVES"":" & PrepararMontosDBLparaDB(Iva1) & ",")
            bufferItems3.Append("""TotalThirdVES"":" & PrepararMontosDBLparaDB(MontoTotalThirds) & ",")
            bufferItems3.Append("""IsThird"":true,")
        End If


        bufferCorreo.Length = 0
        ' The body is assembled as JSON text. Index 0 of BasesImpo and TaxAmount feeds the general
        ' rate, index 1 the reduced rate, and index 4 of BasesImpo the exempt amount. Each figure
        ' appears once converted through LTmonedaCH and once unconverted under the VES keys.
        bufferCorreo.Append(
           "{""SerieStrongId"":""" & strongIdTemp & """," &
           """DocumentType"":""" & StrTipodoc & """," &
           """Number"":""" & nNumDoc & """," &
            """EmissionDateAndTime"":""" & FechaEmisionIso(FechaEmite) & """," &
            """Name"":""" & JsonTexto(clinti) & """," &
           """FiscalRegistry"":""" & JsonTexto(cii) & """," &
          """Address"":""" & JsonTexto(Ndireccione) & """," &
          """Phone"":""" & JsonTexto(Ntelefcliente) & """," &
                """EmailTo"":""" & JsonTexto(Nemail) & """," &
                """PaymentType"":""" & JsonTexto(det_Pago) & """," &
                """Currency"":""" & strTipoMoneda & """," &
           """PreviousBalance"":" & 0 & "," &
            """Discount"":" & 0 & "," &
                """ExemptAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(4), NtipoMOnedaX)) & "," &
            """TaxBase"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(0), NtipoMOnedaX)) & "," &
            """TaxAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(0), NtipoMOnedaX)) & "," &
            """TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & "," &
            """TaxPercentReduced"":" & PrepararMontosDBLparaDB(Iva2) & "," &
            """TaxBaseReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, BasesImpo(1), NtipoMOnedaX)) & "," &
            """TaxAmountReduced"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, TaxAmount(1), NtipoMOnedaX)) & "," &
            """Total"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & "," &
       """IGTFBaseAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF, NtipoMOnedaX)) & "," &
       """IGTFAmount"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, NmontoIGTF2, NtipoMOnedaX)) & "," &
       """IGTFPercentage"":" & PrepararMontosDBLparaDB(MontoIGTFf) & "," &
       """GrandTotal"":" & PrepararMontosDBLparaDB(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & "," &
            """AmountLetters"":""" & Num2Text(LTmonedaCH(ntasaCambioMoneda, MontoTotalPropio, NtipoMOnedaX)) & """," &
                """ConversionCurrency"":""VES""," &
           """PreviousBalanceVES"":0," &
            """DiscountVES"":0," &
            """ExemptAmountVES"":" & PrepararMontosDBLparaDB(BasesImpo(4)) & "," &
            """TaxBaseVES"":" & PrepararMontosDBLparaDB(BasesImpo(0)) & "," &
            """TaxAmountVES"":" & PrepararMontosDBLparaDB(TaxAmount(0)) & "," &
            """TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & "," &
            """TaxPercentReducedVES"":" & PrepararMontosDBLparaDB(Iva2) & "," &
            """TaxBaseReducedVES"":" & PrepararMontosDBLparaDB(BasesImpo(1)) & "," &
            """TaxAmountReducedVES"":" & PrepararMontosDBLparaDB(TaxAmount(1)) & "," &
            """TotalVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & "," &
       """IGTFBaseAmountVES"":" & PrepararMontosDBLparaDB(NmontoIGTF) & "," &
       """IGTFAmountVES"":" & PrepararMontosDBLparaDB(NmontoIGTF2) & "," &
       """GrandTotalVES"":" & PrepararMontosDBLparaDB(MontoTotalPropio) & "," &
            """AmountLettersVES"":""" & Num2Text(MontoTotalPropio) & """," &
            """ExchangeRate"":" & PrepararMontosDBLparaDB(ntasaCambioMoneda) & "," &
            """SystemReference"":""" & PedNum & """," &
            """Note1"":""" & "" & """," &
            """Note2"":""" & "" & """," &
            """Note3"":""" & "" & """," &
            """Extra"":{}," &
            """ShippingAddress"":""No addres""," &
            arrayAfectado &
        bufferItems3.ToString &
              """Details"":[" & bufferItems1.ToString & "]}")

        ' The reply is judged by AdministraResultadoLoc, which also fills LocalAnswer for the
        ' returned text.
        Dim Fxurl As String = UrlLink & "documents/createandapprove"
        Dim RespLocal As String = PostComProcesar(Fxurl, bufferCorreo.ToString, UniToken)
        If AdministraResultadoLoc(RespLocal) Then
            Nresponse = "201|" & LocalAnswer
        Else
            Nresponse = "199|" & LocalAnswer
            ' On failure, the number reserved above is given back using the same letter, so the
            ' next attempt reuses it.
            If Idtipoc = 1 Then
                If Nrft = "0" Then
                    DisminuirNumbers("b"c)
                End If
            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then
                    DisminuirNumbers("c"c)
                End If
            Else
                If Nrft = "0" Then
                    DisminuirNumbers("a"c)
                End If
            End If
        End If
        Return Nresponse

    End Function

    ''' <summary>
    ''' Builds a dispatch guide (GD) for Idtipoc 3 or 4 with quantities only. Every price, tax and
    ''' total is 0 and the exchange rate is 1, while the Extra block carries the origin and
    ''' receiving warehouse names and addresses and a reason.
    ''' </summary>
    Friend Function ProcesaGuiaDespacho(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double, Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, _
                                        Ndireccione As String, Ntelefcliente As String, Nemail As String, FechaEmite As String, FechaVence As String, norigen As String, norigenAddress As String, ndestino As String, ndestinoAddress As String, nMotivo As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double, NroCtrlDev As String,
                                                          NmontoIGTF As Double, NtipoMOnedaX As String, ntasaCambioMoneda As Double) As String

        If Nrft <> "0" Then

            Return "199|Reimpresión No valida para este documento"
        End If
        If Nemail = "" Then

            Return "199|Es necesario un correo válido"
        End If

        Dim msgRespuesta As String = "Error de proceso de facturación al recuperar el numero de Documento"

        Dim Ci_escogen As Byte = GetTipoCedulaCustomer(cii)

        Dim nNumDoc As String = ""
        Dim nControlRet As String = ""

        If Ntelefcliente = "" Then
            Ntelefcliente = "0"
        End If
        Dim StrTipodoc As String = "FA"
        If UrlLink = "" Then
            AbrirConfLocal()
        End If
        If UniToken = "" Then
            ObtenerTokenValid()
        End If

        Dim arrayAfectado As String = ""
        ' Both guide types draw from the d sequence but store the number in different globals.
        If Idtipoc = 3 Then
            StrTipodoc = "GD"
            If Nrft = "0" Then
                NNotadeEntrega = AumentarNumbers("d"c)
                If CDbl(NNotadeEntrega) = 0 Then
                    Return msgRespuesta
                End If
            Else
                NNotadeEntrega = Nrft
            End If
            nNumDoc = NNotadeEntrega

        Else
            StrTipodoc = "GD"

            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d"c)
                If CDbl(NGuiaDespacho) = 0 Then
                    Return msgRespuesta
                End If
            Else
                NGuiaDespacho = Nrft
            End If

            nNumDoc = NGuiaDespacho
        End If
        ' The number is padded to eight digits in the same way as for invoices.
        If IsNumeric(nNumDoc) Then
            nNumDoc = Format(Val(nNumDoc), "00000000")
        End If
        Dim strTipoMoneda As String = "VES"

        Dim deciRec As Integer = 2
        Dim decitaza As Integer = 1
        If NtipoMOnedaX = Monex1.ToString Then
            decitaza = 2
            deciRec = 4
            strTipoMoneda = Left(Monex1.ToString, 3)
        ElseIf NtipoMOnedaX = Monex2.ToString Then
            decitaza = 3
            deciRec = 4
            strTipoMoneda = Left(Monex2.ToString, 3)
        End If


        Dim Nresponse As String = "199|Error no Identificado"
        Dim RespostringX As String = ""


        Dim MontoIGTFf As Double = 3.0
        Dim NmontoIGTF2 As Double = (NmontoIGTF * MontoIGTFf) / 100.0

        Dim bufferCorreo As New StringBuilder
        Dim bufferItems1 As New StringBuilder
        Dim bufferItems2 As New StringBuilder
        bufferItems1.Length = 0
        bufferItems2.Length = 0


        Dim FomasPagoItems As New Prod_listados
        Dim acum_Descuentos As Double = 0.0

        Dim ObjiGrid As DataGridView = CType(Obji, DataGridView)
        Dim Filas As Integer = ObjiGrid.Rows.Count - 1
        For fali As Integer = 0 To Filas Step 1


            If fali > 0 Then
                bufferItems1.Append(",")
            End If

            Dim impuestosCantidad As Double = DevTaxNowValorDbl(ObjiGrid(5, fali).Value)
            Dim ImpuestoPorcentaje As Double = 0.0

            If IsNumeric(ObjiGrid(16, fali).Value) Then
                ImpuestoPorcentaje = CDbl(ObjiGrid(16, fali).Value)

            End If

            Dim cant_pro As Double = My_Formati(CDbl(ObjiGrid(0, fali).Value), 3, 0)
            Dim Monto_dcto As Double = My_Formati(CDbl(ObjiGrid(3, fali).Value), decTot, 0)
            Dim cant_m_proforma As Double = My_Formati(Monto_dcto * cant_pro, decTot, 0)
            Dim Monto_taxxx As Double = My_Formati(cant_m_proforma * ImpuestoPorcentaje / 100.0, decTot, 0)
            Dim cant_m_proforma_cut As Double = My_Formati(cant_m_proforma - Monto_taxxx, decTot, 0)
            Dim monto_desc As Double = My_Formati(cant_m_proforma_cut * prdes / 100.0, decTot, 0)
            Dim monto_recargo As Double = My_Formati(cant_m_proforma_cut * prRec / 100.0, decTot, 0)
            cant_m_proforma_cut = My_Formati(cant_m_proforma_cut - (monto_desc + monto_recargo), decTot, 0)
            Dim Monto_taxxx_total As Double = My_Formati(Monto_taxxx + monto_desc - monto_recargo, decTot, 0)
            acum_Descuentos = acum_Descuentos + (monto_desc)
            Dim CantidadImpuestoSale As Double = 0
            Dim IsTaxsexisten As String = "true"
            If impuestosCantidad > 0 Then
                CantidadImpuestoSale = My_Formati(cant_m_proforma_cut * impuestosCantidad / 100.0, decTot, 0)
                IsTaxsexisten = "false"
            End If

            ' Only description, quantity and operation code carry grid values; every amount field
            ' is 0, and IsExempt is false.
            bufferItems1.Append("{""Description"":""" & ReemP(ObjiGrid(2, fali).Value) & """,""Quantity"":""" & PrepararMontosDBLparaDB(cant_pro) & """,""UnitPrice"":""" & 0 & """,""Amount"":""" & 0 & """,""TaxAmount"":""" & 0 & """,""TaxPercent"":""" & 0 & """,""IsExempt"":""" & "false" & """,""OperationCode"":""" & ReemP(ObjiGrid(1, fali).Value) & """,""TotalAmount"":""" & 0 & """}")



        Next


        bufferCorreo.Length = 0
        ' TemplateName is fixed to one value, and the totals are 0 while the tax percentages still
        ' carry Iva1.
        bufferCorreo.Append(
           "{""SerieStrongId"":""" & strongIdTemp & """," &
           """DocumentType"":""" & StrTipodoc & """," &
           """Number"":""" & nNumDoc & """," &
            """EmissionDateAndTime"":""" & FechaEmisionIso(FechaEmite) & """," &
            """Name"":""" & JsonTexto(clinti) & """," &
           """FiscalRegistry"":""" & JsonTexto(cii) & """," &
          """Address"":""" & JsonTexto(Ndireccione) & """," &
          """Phone"":""" & JsonTexto(Ntelefcliente) & """," &
                """EmailTo"":""" & JsonTexto(Nemail) & """," &
                """PaymentType"":""" & JsonTexto(det_Pago) & """," &
                  """TemplateName"":""" & "SandboxGD" & """," &
                """Currency"":""" & strTipoMoneda & """," &
                """ExemptAmount"":" & 0 & "," &
            """TaxBase"":" & 0 & "," &
            """TaxAmount"":" & 0 & "," &
            """TaxPercent"":" & PrepararMontosDBLparaDB(Iva1) & "," &
            """Total"":" & 0 & "," &
             """ConversionCurrency"":""VES""," &
            """ExemptAmountVES"":" & 0 & "," &
            """TaxBaseVES"":" & 0 & "," &
            """TaxAmountVES"":" & 0 & "," &
            """TaxPercentVES"":" & PrepararMontosDBLparaDB(Iva1) & "," &
            """TotalVES"":" & 0 & "," &
            """GrandTotalVES"":" & 0 & "," &
              """ExchangeRate"":" & 1 & "," &
              """Extra"":{" &
            """OriginWarehouse"":{" & """Name"":""" & JsonTexto(norigen) & """," & """Address"":""" & JsonTexto(norigenAddress) & """}," &
            """ReceivingWarehouse"":{" & """Name"":""" & JsonTexto(ndestino) & """," & """Address"":""" & JsonTexto(ndestinoAddress) & """}," &
            """Reason"":""" & JsonTexto(nMotivo) & """}," &
              """Details"":[" & bufferItems1.ToString & "]}")

        ' Guides go to the same endpoint as invoices, and the reply is judged the same way.
        Dim Fxurl As String = UrlLink & "documents/createandapprove"
        Dim RespLocal As String = PostComProcesar(Fxurl, bufferCorreo.ToString, UniToken)
        If AdministraResultadoLoc(RespLocal) Then
            Nresponse = "201|" & LocalAnswer
        Else
            Nresponse = "199|" & LocalAnswer
            ' Both guide types give the reserved "d" number back when creation fails.
            If Idtipoc = 3 Or Idtipoc = 4 Then
                If Nrft = "0" Then
                    DisminuirNumbers("d"c)
                End If
            End If
        End If
        Return Nresponse

    End Function

End Class
