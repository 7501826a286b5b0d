' Sends electronic billing documents and related requests to a remote JSON service over HTTP POST,
' and turns each reply into a pipe-separated result string. Settings come from a "||"-separated
' file. AbrirConfLocal loads it into the class fields the first time a request method finds the
' token empty. ProcesaInvoice picks one of two payload builders, one for regular invoices and
' notes and one for POS documents. Each builder reserves a document number, concatenates JSON from
' the caller's totals and a DataGridView of lines, and posts it. Every request passes through
' PostComProcesar and then AdministraResultadoX, which writes the shared LocalAnswer field that
' each caller reads right after the call.
Imports System.Text
Imports System.Net
Imports System.Web.Script.Serialization
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient


Public Class FctDig_emisionCo
    ''' <summary>
    ''' Rewritten by AdministraResultadoX on every reply and read by the calling method straight
    ''' afterwards. Because this one instance field is shared by all request methods, two requests
    ''' running at once on the same instance could each read the other's answer.
    ''' </summary>
    Dim LocalAnswer As String = ""  'Almacenara el valor del resultado
    ''' <summary>
    ''' Set by AbrirConfLocal only when configuration field 3 is exactly "POS Electrónico". That is
    ''' the same text ListarConfOptions puts in CmbM1. ProcesaInvoice reads it to choose the POS
    ''' builder over the regular one.
    ''' </summary>
    Dim TipoFacturaPOs As Boolean 'Establece si es una factura POs o normal

    ''' <summary>
    ''' Taken from configuration field 19. PostComProcesar adds a trailing slash to this field in
    ''' place the first time it lacks one, so the stored value changes after the first request.
    ''' </summary>
    Dim UrlLink As String 'Contiene la url de las conexiones verificada en  rutas del programa si e uso servidore remoto

    ''' <summary>
    ''' Starts as Nothing, which VB compares equal to "". The first request on a new instance
    ''' therefore loads the configuration. It is sent as the bearer token on every request, prefixed
    ''' with "Bearer ".
    ''' </summary>
    Dim TokenMainEmisionCO As String 'Contiene el Token de afiliacion para la cuenta.
    ''' <summary>
    ''' This field and the ones down to PrefijoNAjuste are filled from fixed positions 7 to 16 of
    ''' the configuration split. The regular builder uses PrefijoInvoice1 and the note prefixes. The
    ''' POS builder uses PrefijoInvoice2 for sales and PrefijoNAjuste for both kinds of note.
    ''' </summary>
    Dim PrefijoInvoice1 As String
    Dim PrefijoInvoice2 As String
    Dim PrefijoNotaCRedito As String
    Dim PrefijoNotaDebito As String
    ''' <summary>
    ''' Written into both payloads without surrounding quotes, so configuration field 7 must hold
    ''' plain numeric text for the posted JSON to parse.
    ''' </summary>
    Dim ResoltionNUmber As String
    Dim RangoDesde1 As String
    Dim RangoHasta1 As String
    Dim RangoDesde2 As String
    Dim RangoHasta2 As String
    ''' <summary>
    ''' Configuration field 0. The builders use it as the customer email whenever the caller passes
    ''' an empty one.
    ''' </summary>
    Dim NemailTrash As String
    Dim PrefijoNAjuste As String
    ''' <summary>
    ''' Its two conversion calls turn the identification type text and the person type text into the
    ''' numeric codes sent in the customer block.
    ''' </summary>
    Dim nxListados As New Prod_listados


    ''' <summary>
    ''' GetLinkDefault returns this unchanged. PostComProcesar never falls back to it; requests only
    ''' ever use UrlLink from the configuration.
    ''' </summary>
    Const LlinkkDefault As String = "https://test.endpoint.emision.co/"

    ''' <summary>
    ''' GetValidacionCufeURLDefault returns this unchanged. The string ends with a query parameter
    ''' name, so a lookup address is formed by appending a document key to it.
    ''' </summary>
    Const cufedirchek As String = "https://catalogo-vpfe.dian.gov.co/document/searchqr?documentkey="

    ''' <summary>
    ''' Returns True without contacting the service. The Try body cannot throw, so the Catch branch
    ''' does not run.
    ''' </summary>
    Friend Function CheckConexionEmisionCO() As Boolean
        Dim hacerconsultar As Boolean
        Dim semaphone As Boolean = False
        Try
            semaphone = True
            Return semaphone
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Posts a cancellation for one document to the "Anular" endpoint and returns "201|" or "199|"
    ''' followed by LocalAnswer. The document number sent is NroControl. Only Observaciones is
    ''' passed through JsonTexto; series, date and time go into the JSON text as given, so quote
    ''' characters in them would break the body.
    ''' </summary>
    Friend Function AnularInvoice(Nserie As String, Idtipoc As Short, NroFactura As String, NroControl As String, Observaciones As String, Nfecha As String, Nhora As String) As String
        Dim MsjError As String = "Error de proceso de facturaçión al recuperar el numero de Documento"


        ' The settings are loaded only while the token is empty. If the file is missing, the token
        ' stays empty and the request is still sent, carrying just "Bearer " as its authorization
        ' value.
        If TokenMainEmisionCO = "" Then
            AbrirConfLocal()
        End If


        Dim IntTipo As Byte = 1
        Dim NumeroDevuelto As String = NroControl
        Dim TipoDocumento As String = "01"
        'Debemos establecer si usa POS
        ''''''''''''''''''''''''''
        If Idtipoc = 1 Then
            TipoDocumento = "02"
        ElseIf Idtipoc = 2 Then
            TipoDocumento = "03"
        ElseIf Idtipoc = 3 Then
            TipoDocumento = "04"
        ElseIf Idtipoc = 4 Then
            TipoDocumento = "05"
        Else
            TipoDocumento = "01"
        End If

        Dim ResultadoEnvio As String = "199|Error no Identificado"
        Dim datatojson = New StringBuilder
        datatojson.Clear()
        datatojson.Append("{" & """serie"":""" & Nserie & """,""tipoDocumento"":""" & TipoDocumento & """,""numeroDocumento"":""" & NumeroDevuelto & """,""motivoAnulacion"":""" & JsonTexto(Observaciones) & """,""fechaAnulacion"":""" & Nfecha & """,""horaAnulacion"":""" & Nhora & """" & "}")

        Dim EndPoint As String = "Anular"
        Dim ResultadoStr As String = PostComProcesar(EndPoint, datatojson.ToString, "Bearer " & TokenMainEmisionCO)
        ' The Boolean from AdministraResultadoX becomes the leading code here. A rejected reply
        ' therefore reads like "199|199|<message>|", because LocalAnswer carries its own leading
        ' field.
        If AdministraResultadoX(ResultadoStr) Then
            ResultadoEnvio = "201|" & LocalAnswer
        Else
            ResultadoEnvio = "199|" & LocalAnswer
        End If
        Return ResultadoEnvio
    End Function

    ''' <summary>
    ''' Registers one numbering range for a series and document type. The range is sent as the only
    ''' element of the detalleAsignacion array, with start and end numbers as JSON strings exactly
    ''' as passed. The result has the same "201|" or "199|" shape as the other request methods.
    ''' </summary>
    Friend Function AsignarNumeraciones(Nserie As String, Idtipoc As Short, NDocInicia As String, NDocFin As String) As String
        Dim MsjError As String = "Error de proceso de facturaçión al recuperar el numero de Documento"


        If TokenMainEmisionCO = "" Then
            AbrirConfLocal()
        End If


        Dim TipoDocumento As String = "01"
        'Debemos establecer si usa POS
        ''''''''''''''''''''''''''
        If Idtipoc = 1 Then
            TipoDocumento = "02"
        ElseIf Idtipoc = 2 Then
            TipoDocumento = "03"
        ElseIf Idtipoc = 3 Then
            TipoDocumento = "04"
        ElseIf Idtipoc = 4 Then
            TipoDocumento = "05"
        Else
            TipoDocumento = "01"
        End If


        Dim ResultadoEnvio As String = "199|Error no Identificado"
        Dim datatojson = New StringBuilder
        datatojson.Clear()
        datatojson.Append("{""detalleAsignacion"":[{" & """serie"":""" & Nserie & """,""tipoDocumento"":""" & TipoDocumento & """,""numeroDocumentoInicio"":""" & NDocInicia & """,""numeroDocumentoFin"":""" & NDocFin & """}" & "]}")

        Dim EndPoint As String = "AsignarNumeraciones"
        Dim ResultadoStr As String = PostComProcesar(EndPoint, datatojson.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(ResultadoStr) Then
            ResultadoEnvio = "201|" & LocalAnswer
        Else
            ResultadoEnvio = "199|" & LocalAnswer
        End If
        Return ResultadoEnvio
    End Function

    Friend Function GetLinkDefault() As String
        Return LlinkkDefault
    End Function
    Friend Function GetValidacionCufeURLDefault() As String
        Return cufedirchek
    End Function

    ''' <summary>
    ''' Asks the service to email one document, identified by series, type code and Nrodoc. The
    ''' whole emailstr, after JsonTexto, becomes a single element of the correos array, so a list of
    ''' addresses in one string is sent as one element.
    ''' </summary>
    Friend Function EnviarEmailInvoice(Nserie As String, IDTipoc As String, NroControl As String, emailstr As String, Nrodoc As String) As String
        Dim ResultadoEnvio As String = "199|Error no Identificado"

        If TokenMainEmisionCO = "" Then
            AbrirConfLocal()
        End If
        Dim TipoDocumento As String = "01"
        ' Text codes map to the same numbers as the numeric table: NCD "02", NDB "03", NTE "04",
        ' RIV "05". Any other text, including an empty string, gives "01".
        If IDTipoc = "NCD" Then
            TipoDocumento = "02"
        ElseIf IDTipoc = "NDB" Then
            TipoDocumento = "03"
        ElseIf IDTipoc = "NTE" Then
            TipoDocumento = "04"
        ElseIf IDTipoc = "RIV" Then
            TipoDocumento = "05"
        Else
            TipoDocumento = "01"
        End If
        Dim datatojson = New StringBuilder
        datatojson.Clear()


        datatojson.Append("{" & _
                          """serie"":""" & Nserie & """,""tipoDocumento"":""" & TipoDocumento & """,""numeroDocumento"":""" & Nrodoc & """,""correos"": [""" & JsonTexto(emailstr) & """" & "]}")

        Dim EndPoint As String = "Correo/Enviar"
        Dim ResultadoStr As String = PostComProcesar(EndPoint, datatojson.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(ResultadoStr) Then
            ResultadoEnvio = "201|" & LocalAnswer
        Else
            ResultadoEnvio = "199|" & LocalAnswer
        End If

        Return ResultadoEnvio
    End Function

    ''' <summary>
    ''' Posts a tracking query for one document to the "Ratreo" endpoint, with NroControl as the
    ''' document number. It uses the same lazy settings load and returns the same "201|" or "199|"
    ''' result as the other request methods.
    ''' </summary>
    Friend Function RatrearEmailInvoice(Nserie As String, IDTipoc As String, NroControl As String) As String
        Dim ResultadoEnvio As String = "199|Error no Identificado"

        If TokenMainEmisionCO = "" Then
            AbrirConfLocal()
        End If

        Dim TipoDocumento As String = "01"
        If IDTipoc = "NCD" Then
            TipoDocumento = "02"
        ElseIf IDTipoc = "NDB" Then
            TipoDocumento = "03"
        ElseIf IDTipoc = "NTE" Then
            TipoDocumento = "04"
        ElseIf IDTipoc = "RIV" Then
            TipoDocumento = "05"
        Else
            TipoDocumento = "01"
        End If
        Dim datatojson = New StringBuilder
        datatojson.Clear()


        datatojson.Append("{" & _
                          """serie"":""" & Nserie & """,""tipoDocumento"":""" & TipoDocumento & """,""numeroDocumento"":""" & NroControl & """" & "}")

        Dim EndPoint As String = "Ratreo"
        Dim ResultadoStr As String = PostComProcesar(EndPoint, datatojson.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(ResultadoStr) Then
            ResultadoEnvio = "201|" & LocalAnswer
        Else
            ResultadoEnvio = "199|" & LocalAnswer
        End If

        Return ResultadoEnvio
    End Function

    ''' <summary>
    ''' Interprets the "&lt;code&gt;|&lt;body&gt;" string from PostComProcesar. It returns True only
    ''' for code "201" with status "success". In that case LocalAnswer is split on "|" as True,
    ''' empty, uuid, "00", "0000", empty, empty, number, status description and a trailing empty
    ''' field. When an exception is caught, execution reaches End Function with no Return, so the
    ''' result is Boolean's default, False.
    ''' </summary>
    Friend Function AdministraResultadoX(errltexto As String) As Boolean
        Try
            ' Kept as the answer when the input is empty. It has nine pipe-separated fields with
            ' zeros after the message.
            LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
            If errltexto = "" Then
                Return False
            End If
            Dim datasResp() As String
            ' Appending "|" guarantees that index 1 exists. An input "text" becomes {"text", "",
            ' ""}, so the deserializer gets an empty string instead of an index error. Split cuts
            ' at every "|", so a reply body that itself contains "|" is parsed only up to its
            ' first bar.
            datasResp = Split(errltexto & "|", "|")
            Dim datanewDE As RespuestaDian = New RespuestaDian
            Dim json As New JavaScriptSerializer
            ' Only the text after the first bar is parsed. When PostComProcesar returned
            ' "199|<number> <description>", that text is an error message. If it cannot be
            ' deserialized, the outer Catch records the exception message.
            datanewDE = json.Deserialize(Of RespuestaDian)(datasResp(1))

            Dim respessta As String = datanewDE.status
            Dim mensajeDeError As String = datanewDE.message
            Dim ocultaError As Boolean = True

            'EN cado de recibir un error acá obtenemos el MSG para capturar el mensaje
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim erroresEncontrados As String
            Dim Nerros As Boolean = False
            Dim villae As String
            Dim statusCode As String = ""

            Try

                ' A reply without a document object leaves document as Nothing, and reading
                ' statusCode then throws. The message box shows the raw input and processing
                ' continues with an empty statusCode.
                statusCode = datanewDE.document.statusCode
            Catch ex As Exception
                MsgBox("Error con Mensaje: " & errltexto, MsgBoxStyle.Exclamation, "Error en proceso")
            End Try
            ' This read sits outside the inner Try. The same missing document throws here as well,
            ' so that case always ends in the outer Catch with the exception text in LocalAnswer.
            Dim statusDescription As String = datanewDE.document.statusDescription

            ' PostComProcesar reports HTTP 200 as "201". A reply counts as approved only with that
            ' prefix and status "success". A "201" reply with any other status goes on to the
            ' error handling below.
            If datasResp(0) = "201" Then
                Dim aprobada As Boolean = False
                If respessta = "success" Then
                    Dim PorpertyItem As String = datanewDE.document.number
                    Dim PrefixItem As String = datanewDE.document.uuid
                    LocalAnswer = "True||" & PrefixItem & "|00|0000|" & "|" & "|" & PorpertyItem & "|" & statusDescription & "|"
                    ocultaError = False
                    aprobada = True
                End If
                If aprobada Then Return aprobada
            End If

            ' The errors list is optional in the reply. When it is present, its entries are joined
            ' with no separator between them, so {"a", "b"} becomes "ab".
            If IsNothing(datanewDE.document.errors) <> True Then
                Nerros = True
            End If
            erroresEncontrados = ""

            If Nerros = True Then
                For Each item As String In datanewDE.document.errors
                    erroresEncontrados &= item
                Next
            End If


            ' Parts are joined with single spaces. For example, status code "99", message
            ' "Rejected" and errors {"a", "b"} give "99 Rejected ab". That text is shown, logged
            ' and stored as LocalAnswer "199|99 Rejected ab|".
            villae = statusCode & " " & mensajeDeError & " " & erroresEncontrados
            ' ocultaError is cleared only in the approved branch, and that branch returns first.
            ' Every reply that is not approved therefore ends here: it is shown in a modal
            ' box, logged through Errores_locales and returned as False.
            If ocultaError = True Then
                LocalAnswer = "199|" & villae & "|"
                MsgBox(villae, MsgBoxStyle.Exclamation, "Resultado con Errores")
                Errores_locales("", villae, erroresEncontrados)
                Return False
            End If
        Catch ex As Exception
            ' The exception message takes the place of the normal answer, in the same nine-field
            ' shape as the empty-input default.
            LocalAnswer = "199|" & ex.Message & "|0|0|0|0|0|0|0"
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole configuration file into one string. The path is built from RutaMain and
    ''' EmpFolder, so each company folder has its own file. LineInput strips line breaks and the
    ''' lines are joined with nothing between them, so the newline Save_ConfDfacture writes at the
    ''' end is lost on reading. A missing file or a read error returns "", which AbrirConfLocal
    ''' treats as too few fields.
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim folderbase As Object
        folderbase = RutaMain.ToString & EmpFolder & "Servicios\confTemisionCo_Key.dll"

        Try

            If My.Computer.FileSystem.FileExists(folderbase) = False Then
                Return ""
            End If

            Dim data_local As String
            data_local = ""

            ' File number 1 is fixed and is also used by Save_ConfDfacture and the Catch in
            ' AbrirConfLocal. If another file is already open on that number, FileOpen raises an
            ' error, and this method then returns "".
            FileOpen(1, folderbase, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            While Not EOF(1)
                data_local = data_local & LineInput(1)
            End While
            FileClose(1)
            Return data_local
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try


    End Function


    ''' <summary>
    ''' Overwrites the configuration file with toprint followed by a line break; OpenMode.Output
    ''' truncates earlier content. It returns False when the Servicios folder does not exist or the
    ''' file cannot be opened. The text must use the "||" field layout that AbrirConfLocal expects.
    ''' </summary>
    Public Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim folderbase As Object
        folderbase = RutaMain.ToString & EmpFolder & "Servicios\confTemisionCo_Key.dll"

        Try
            FileOpen(1, folderbase, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the labels and combo boxes of the default Fact_digi_config form for this provider.
    ''' Only CmbM1 receives entries. Its "POS Electrónico" text is compared verbatim with
    ''' configuration field 3 in AbrirConfLocal, so changing one text requires changing the other.
    ''' CmbM2 to CmbM4 are emptied and their labels set to a placeholder.
    ''' </summary>
    Friend Sub ListarConfOptions()

        Fact_digi_config.Lbldet1.Text = "Email Recolecta"
        Fact_digi_config.Lbldet2.Text = "No determinado"

        Fact_digi_config.Lbldet3.Text = "Token"
        Fact_digi_config.Lbldet3Ext.Text = "No determinado"

        Fact_digi_config.Lbldet4Ext.Text = "Url Servicio"

        Fact_digi_config.Lbldet4.Text = "Opciones de Facturación"
        Fact_digi_config.CmbM1.Items.Clear()
        Fact_digi_config.CmbM1.Items.Add("Factura Electrónica")
        Fact_digi_config.CmbM1.Items.Add("POS Electrónico")


        Fact_digi_config.Lbldet5.Text = "No definido"
        Fact_digi_config.CmbM2.Items.Clear()

        Fact_digi_config.Lbldet6.Text = "No definido"
        Fact_digi_config.CmbM3.Items.Clear()

        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()

    End Sub

    ''' <summary>
    ''' Sends DatosSTR as a UTF-8 JSON POST to UrlLink plus EndPointR, with an optional
    ''' Authorization header. It returns "&lt;status&gt;|&lt;body&gt;", with HTTP 200 reported as
    ''' "201". Any exception while writing the body or reading the reply returns "199|" followed by
    ''' the VB error number and description.
    ''' </summary>
    Private Function PostComProcesar(ByVal EndPointR As String, ByVal DatosSTR As String, ByVal TokenBearer As String) As String
        Dim stubeDevuelto As String = ""
        Dim webAddr As String = ""

        ' Keeps exactly one slash between base and path. A base without a trailing slash gets one,
        ' stored back into UrlLink, and a leading slash on the endpoint is removed. So
        ' "api/v1/service/pos" and "/api/v1/service/pos" reach the same address.
        If Microsoft.VisualBasic.Right(UrlLink, 1) <> "/" Then UrlLink += "/"
        If Microsoft.VisualBasic.Left(EndPointR, 1) = "/" Then
            EndPointR = EndPointR.Remove(0, 1)
        End If
        webAddr = UrlLink & EndPointR
        ' WebRequest.Create runs before the Try. An address that is not a valid absolute URI, for
        ' example when UrlLink was never loaded and is just "/", throws to the caller instead of
        ' producing a "199|" string.
        Dim requestWeb As System.Net.HttpWebRequest = System.Net.WebRequest.Create(webAddr)

        'Puede usarse POST ó PUT para enviar datos
        requestWeb.Method = "POST"
        requestWeb.ContentType = "application/json"
        requestWeb.Accept = "application/json"
        'Agregando nuestro token como autorización para consumir el servicio
        If TokenBearer <> "" Then
            requestWeb.Headers.Add("Authorization", TokenBearer)
        End If

        'Codificando el cuerpo del request
        Dim postData As String = DatosSTR
        Dim byteData() As Byte = UTF8Encoding.UTF8.GetBytes(postData)
        ' ContentLength must be the byte count of the UTF-8 body, not the character count. An
        ' accented letter such as "ó" takes two bytes.
        requestWeb.ContentLength = byteData.Length
        Try
            Using postStream As Stream = requestWeb.GetRequestStream()
                postStream.Write(byteData, 0, byteData.Length)
            End Using

            ' GetResponse throws a WebException for 4xx and 5xx replies. Those replies end in the
            ' Catch below as "199|" plus the error text, and the service's error body is not read.
            Using response As HttpWebResponse = requestWeb.GetResponse

                'Mapeando el código de respuesta HTTP
                Dim statusCode As Integer = response.StatusCode

                Using responseStream As Stream = response.GetResponseStream()
                    Using reader As New StreamReader(responseStream)

                        'Leyendo la respuesta enviada
                        Dim responseText As String = reader.ReadToEnd()

                        ' Only 200 is renamed to "201". A 201 from the server already reads "201"
                        ' and is treated as approved. Other success codes such as 202 keep their
                        ' own number, and AdministraResultadoX does not approve them.
                        If statusCode = 200 Then 'Código 200= OK
                            stubeDevuelto = "201|" & responseText
                        Else

                            'Código distinto a 200= error manejado en el ws
                            stubeDevuelto = statusCode & "|" & responseText
                        End If
                    End Using
                End Using
            End Using
            Return stubeDevuelto
        Catch ex As Exception 'Manejar cualquier error generado al conectar con el servicio
            Return "199|" & Err.Number & " " & Err.Description
        End Try
    End Function

    ''' <summary>
    ''' Splits the configuration on "||" and copies fixed positions into the fields. Position 0 is
    ''' the fallback email, 2 the token, 3 the billing mode text and 7 the resolution number.
    ''' Positions 8 to 11 are the ranges, 12 to 16 the prefixes, and 19 the service URL. It returns
    ''' True only when every assignment succeeds.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean
        Try
            Dim confmainsrt() As String
            confmainsrt = Split(OpenConfDfacture(), "||")
            ' The guard checks only that index 8 exists. A configuration with 9 to 19 fields
            ' passes it and assigns fields in order until the first missing index. The index
            ' exception is then caught and False returned, and the fields assigned before it keep
            ' their new values.
            If UBound(confmainsrt) < 8 Then
                Return False
            End If
            NemailTrash = confmainsrt(0)
            TokenMainEmisionCO = confmainsrt(2)
            TipoFacturaPOs = False
            If confmainsrt(3) = "POS Electrónico" Then
                TipoFacturaPOs = True
            End If

            ResoltionNUmber = confmainsrt(7)
            RangoDesde1 = confmainsrt(8)
            RangoHasta1 = confmainsrt(9)
            RangoDesde2 = confmainsrt(10)
            RangoHasta2 = confmainsrt(11)
            PrefijoInvoice1 = confmainsrt(12)
            PrefijoInvoice2 = confmainsrt(13)
            PrefijoNotaCRedito = confmainsrt(14)
            PrefijoNotaDebito = confmainsrt(15)
            PrefijoNAjuste = confmainsrt(16)
            UrlLink = confmainsrt(19)

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Entry point for issuing an invoice, credit note or debit note. Nrft must be "0"; any other
    ''' value returns a 199 message at once. Because of that, both builders always take a new number
    ''' from the counter when called from here. Both builders take the same arguments and return
    ''' "201|" or "199|" followed by LocalAnswer, or the plain MsjError text when no number could be
    ''' reserved.
    ''' </summary>
    Friend Function ProcesaInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double,
                                   Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String,
                                   Ntelefcliente As String, Nemail As String, itipocon As String, iTipoPer As String, iIdentifica As String, codextras As String, FechaEmite As String, FechaVence As String,
                                   NPedido As String, Nvendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String,
                                   Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NmontoIGTF As Double, NmonedaFCT As String, NtasaCambio As Double, Fechaafect As String, ELmotivo As String, Cod_uuid As String,
                                   MontoFCtAfect As Double, Reteniva As Double, RetenIslr As Double) As String
        If Nrft <> "0" Then Return "199|Reimpresión No valida para este documento"

        If TokenMainEmisionCO = "" Then
            AbrirConfLocal()
        End If
        Dim ResultadoEnvio As String = ""
        ' TipoFacturaPOs reflects the configuration as last loaded. Changing the saved billing
        ' mode takes effect only once AbrirConfLocal runs again, and this method calls it only
        ' while the token is empty.
        If TipoFacturaPOs = True Then
            ResultadoEnvio = ProcesarDocEPOS(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji,
                                           MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes,
                                           Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, Ndireccione,
                                           Ntelefcliente, Nemail, itipocon, iTipoPer, iIdentifica, codextras, FechaEmite, FechaVence,
                                           NPedido, Nvendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo,
                                           PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NmontoIGTF, NmonedaFCT, NtasaCambio, Fechaafect, ELmotivo, Cod_uuid,
                                           MontoFCtAfect, Reteniva, RetenIslr)
        Else
            ResultadoEnvio = ProcesarDocInvoice(Idtipoc, Nrft, NrofctAfectada, det_Pago, Obji,
                                           MontoTotalPropio, MontoTotalThirds, Nsubtotal, prdes,
                                           Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, cii, Ndireccione,
                                           Ntelefcliente, Nemail, itipocon, iTipoPer, iIdentifica, codextras, FechaEmite, FechaVence,
                                           NPedido, Nvendedor, Transporte, CajasBul, MontosPagados, MontosPagadosDet, Mipago1, MensajeNuevo,
                                           PedNum, BasesImpo, TaxAmount, BasesImpoThrids, TaxAmountThirds, NmontoIGTF, NmonedaFCT, NtasaCambio, Fechaafect, ELmotivo, Cod_uuid,
                                           MontoFCtAfect, Reteniva, RetenIslr)
        End If
        Return ResultadoEnvio
    End Function


    ''' <summary>
    ''' Builds and posts the regular document. Idtipoc 1 posts to the credit-note endpoint with
    ''' document code "91" and operation code "20". Idtipoc 2 posts to the debit-note endpoint with
    ''' "92" and "30". Any other value is an invoice with "01" and "10". The number is reserved with
    ''' AumentarNumbers("t"c) and given back with DisminuirNumbers("t"c) when the service does not
    ''' approve; the POS builder uses "u"c for both calls.
    ''' </summary>
    Private Function ProcesarDocInvoice(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double,
                                   Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String,
                                   Ntelefcliente As String, Nemail As String, itipocon As String, iTipoPer As String, iIdentifica As String, codextras As String, FechaEmite As String, FechaVence As String,
                                   NPedido As String, Nvendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String,
                                   Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NmontoIGTF As Double, NmonedaFCT As String, NtasaCambio As Double, Fechaafect As String, ELmotivo As String, Cod_uuid As String,
                                   MontoFCtAfect As Double, Reteniva As Double, RetenIslr As Double) As String

        Dim MsjError As String = "Error de proceso de facturación al recuperar el numero de Documento"


        Dim NumeroDocumento As String
        Dim PrefixDocument As String

        'Estableciendo las fechas desde formateo dd/mm/yyyy-horainversa
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim Femisiona As String = FechaFormatedYMD(FechaEmite).Replace("/", "-")
        Dim FVencimiento As String = FechaFormatedYMD(FechaVence).Replace("/", "-")
        If Fechaafect <> "" Then Fechaafect = FechaFormatedYMD(Fechaafect).Replace("/", "-")

        ' The time comes from the clock while the payload is built, not from the caller's dates.
        Dim horaActual As String = Format(Microsoft.VisualBasic.DateAndTime.TimeOfDay, "HH:mm:ss")
        If Nemail = "" Then Nemail = NemailTrash
        Dim NrofctAfectadaR As String
        Dim MontoTotalPropioR As Double = 0
        Dim monedaherr As String = "COP"
        '''''''''''''''''''''''''''''
        'Debemos establecer si usa POS
        Dim tipoOperadorC As Object = "10"
        '''''''''''''''''''''''
        Dim typeDocument As String = "01"

        ' The default endpoint has a leading slash and the note endpoints do not. PostComProcesar
        ' removes a leading slash, so both forms resolve against the same base.
        Dim Endpoin As String = "/api/v1/service/invoice"
        If Idtipoc = 1 Then
            typeDocument = "91" 'Debe diferir para Ntcredito
            tipoOperadorC = "20"
            ' When the reservation yields 0, the function returns MsjError before anything is
            ' built or posted. No number was taken, so nothing needs to be given back.
            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("t"c)
                NrofctAfectadaR = NrofctAfectada
                If NCreditoGeneral = 0 Then
                    Return MsjError
                End If
            Else
                NCreditoGeneral = Nrft
            End If
            NumeroDocumento = NCreditoGeneral
            PrefixDocument = PrefijoNotaCRedito


            Endpoin = "api/v1/service/credit-note"

        ElseIf Idtipoc = 2 Then
            'ND o ED
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            typeDocument = "92" 'Debe diferir para Ntdebito
            tipoOperadorC = "30"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("t"c)
                NrofctAfectadaR = NrofctAfectada
                If NDebitogeneral = 0 Then
                    Return MsjError
                End If
            Else
                NDebitogeneral = Nrft
            End If
            NumeroDocumento = NDebitogeneral
            PrefixDocument = PrefijoNotaDebito

            Endpoin = "api/v1/service/debit-note"
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Else 'Factura
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("t"c)
                If NFacturaGeneral = "0" Then
                    Return MsjError
                End If
            Else
                NFacturaGeneral = Nrft
            End If
            NumeroDocumento = NFacturaGeneral
            PrefixDocument = PrefijoInvoice1
        End If


        Dim ResultadoEnvio As String = "199|Error no Identificado"

        Dim datatojson = New StringBuilder
        datatojson.Clear()
        Dim responseDocumentID As String

        ' Every fragment built from here through the totals ends with a comma, and the line array
        ' is appended last without one. That arrangement is what makes the concatenation before
        ' the post valid JSON. Optional blocks such as allowances and taxes stay empty when
        ' unused, and any new block must end with a comma too.
        Dim JStringArm As New StringBuilder
        Dim JStringcust As New StringBuilder
        Dim JStringTaxes As New StringBuilder
        Dim JStringpay As New StringBuilder
        Dim JStringTotales As New StringBuilder
        Dim JStringDetails As New StringBuilder
        JStringArm.Clear()
        JStringcust.Clear()
        JStringpay.Clear()
        JStringTaxes.Clear()
        JStringTotales.Clear()
        JStringDetails.Clear()
        ' Both note types carry a billing_reference to the affected document: its number
        ' upper-cased, its uuid and its converted issue date, plus the fixed correction concept
        ' code "2".
        If Idtipoc = 1 Or Idtipoc = 2 Then
            JStringArm.Append("""billing_reference"": {""number"":""" & JsonTexto(NrofctAfectada.ToUpper) & """,""uuid"":""" & JsonTexto(Cod_uuid) & """,""issue_date"":""" & Fechaafect & """},""discrepancy_response"":{""correction_concept_code"":""2""}," _
                          )
        End If
        ' Currency is the literal "COP" in the header. The number and prefix go in as plain
        ' strings; resolution_number goes in unquoted.
        JStringArm.Append("""number"":""" & NumeroDocumento & """,""prefix"":""" & PrefixDocument & """,""operation_type_code"":""" & tipoOperadorC & """,""document_type_code""" & ":" & """" & typeDocument & """,""resolution_number"":" & ResoltionNUmber & ",""date"":""" & Femisiona & """,""time"":""" & horaActual & """,""currency_type_code"":""" & "COP" & """,")

        JStringArm.Append("""send"":true,")


        Dim countiCode As String = "05001"
        Dim varDataAray() As String
        ' codextras is split on "*". When it has at least five parts, parts 1 and 3 are joined
        ' into the municipality code, so "x*11*y*222*z" gives "11222". Shorter input keeps
        ' "05001".
        varDataAray = Split(codextras, "*")
        If UBound(varDataAray) > 3 Then
            countiCode = varDataAray(1) & varDataAray(3)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''
        Dim CobliType25 As Byte = 49
        ' The Byte is later written as text: "48" when itipocon is exactly "Común", otherwise
        ' "49". Any other spelling, including an empty string, gives "49".
        If itipocon = "Común" Then
            CobliType25 = 48
        End If

        Dim COdeidentifica As Byte
        ' Both lookups return Bytes that are turned into text below. The identification code is
        ' compared with the text "31" to decide whether the last character of cii is split off.
        COdeidentifica = nxListados.DevIdentificaINT(iIdentifica)

        Dim COdeTipoPersona As Byte
        COdeTipoPersona = nxListados.DevjuridicoINT(iTipoPer)
        '''''''''''''''''''''''''''''''''''''''''''''''
        Ntelefcliente = Ntelefcliente.Replace("/", "").Replace(",", "")

        Dim ClieTipoDocCOC As String = COdeidentifica
        Dim ClieTipoPERSCOC As String = COdeTipoPersona
        Dim ClieValDigitCOC As String = ""
        Dim CliePaisFiscalCOC As String = CobliType25
        Dim ClieCityFiscalCOC As String = ""
        Dim LiabType As String = "R-99-PN"
        ' identification_number is written without quotes, so cii must be digits only for the body
        ' to parse.
        Dim idenficadorCliente As String = cii
        ' For code "31", the last character of cii becomes the separate dv value and the rest the
        ' identification number: "9001234567" gives "900123456" and dv 7. The organization type is
        ' then forced to "1". An empty cii makes Substring throw here, and this builder does not
        ' catch that exception.
        If ClieTipoDocCOC = "31" Then
            idenficadorCliente = cii.Substring(0, cii.Length - 1)
            ClieValDigitCOC = cii.Substring(cii.Length - 1, 1)
            ClieTipoPERSCOC = "1"
            CliePaisFiscalCOC = CobliType25
            ClieCityFiscalCOC = """dv"":" & ClieValDigitCOC & ","
        End If
        'NIT 31 || RCN 13 || CE 22 || Pasaporte 41 o DocumentoExtranjeria 91
        'O-13 G-13 || R-99-PN
        Dim RegimeType As String = """liability_type_code"":""" & LiabType & """"


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Montos de pagos independientes
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        JStringcust.Append("""customer"": {""identification_number"":" & idenficadorCliente & "," & ClieCityFiscalCOC & """name"":""" & JsonTexto(clinti) & """,""phone"":""" & JsonTexto(Ntelefcliente) & """,""address"":""" & JsonTexto(Ndireccione) & """,""email"":""" & JsonTexto(Nemail) & """,""merchant_registration"":""No tiene"",""identification_type_code"":""" & ClieTipoDocCOC & """,""language_code"":""es"",""organization_type_code"":""" & ClieTipoPERSCOC & """,""country_code"":""CO"",""municipality_code"":""" & countiCode & """,""regime_type_code"":""" & CliePaisFiscalCOC & """,""tax_code"":""01""," & RegimeType & "},")
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim payform_code As String = "1"
        ' Credit sales send one entry with payment form "2", the due date and a day count. Cash
        ' sales send one entry with form "1". The payments array always has exactly one element.
        If Cond_pago Then 'Aplica para cualquier pago que no sea de contado
            payform_code = "2"
        End If
        Dim payMetho_code As String = "1"
        JStringpay.Append("""payment_forms"": [")
        Dim PagosExists As Boolean
        Dim EltaxAmount1 As Double

        If Cond_pago = True Then
            ' The term is the whole days between the two dashed dates read back through CDate. A
            ' due date 30 days after issue gives 30. A due date on or before the issue date is
            ' raised to 1.
            Dim dias As Integer = DateDiff(DateInterval.Day, CDate(Femisiona), CDate(FVencimiento))
            If dias <= 0 Then
                dias = 1
            End If
            JStringpay.Append("{""payment_form_code"":""" & payform_code & """,""payment_due_date"":""" & FVencimiento & """,""duration_measure"":""" & dias & """,""payment_method_code"":""" & payMetho_code & """" & "}")

            JStringpay.Append("],")

        Else
            Dim IndFistpay As Boolean = False
            ' MontosPagados must have at least one element. When its first amount is positive, the
            ' method code is "10", otherwise "1". Only this first element is examined.
            If MontosPagados(0) > 0 Then ''''''''''''''''''''''''''''Para multiples pagos
                payMetho_code = "10"
                If IndFistpay Then JStringpay.Append(",")
                JStringpay.Append("{""payment_form_code"":""" & payform_code & """,""payment_method_code"":""" & payMetho_code & """}")
            Else
                payMetho_code = "1"
                If IndFistpay Then JStringpay.Append(",")
                JStringpay.Append("{""payment_form_code"":""" & payform_code & """,""payment_method_code"":""" & payMetho_code & """}")
            End If
            JStringpay.Append("],")
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim addtionatagsApply As Boolean = False

        Dim JStringDiscounts As New StringBuilder
        JStringDiscounts.Clear()
        ' An example with Nsubtotal 1000, Tot_Desc 100 and Tot_Recargo 50 gives a discount of 100
        ' on base 1000 and a surcharge of 50 on base 900. The surcharge base is the subtotal after
        ' discount. Either entry is left out when its amount is not positive, and the comma
        ' between them appears only when both are present.
        If Tot_Desc > 0 Or Tot_Recargo > 0 Then

            JStringDiscounts.Append("""allowance_charges"": [")

            If Tot_Desc > 0 Then
                ' Each amount passes through LTmonedaCH with the exchange rate and "COP", is
                ' rounded to decTot decimals by My_Formati, and goes through
                ' PrepararMontosDBLparaDB. The final Replace turns any comma into a dot, so the
                ' amount text always uses a dot as decimal separator.
                JStringDiscounts.Append("{""charge_indicator"":false,""discount_code"":""01"",""allowance_charge_reason"":""Descuento"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, monedaherr), decTot, 0)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                addtionatagsApply = True
            End If

            If Tot_Recargo > 0 Then
                If addtionatagsApply Then JStringDiscounts.Append(",")
                JStringDiscounts.Append("{""charge_indicator"":true,""discount_code"":""00"",""allowance_charge_reason"":""Recargo"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, monedaherr), decTot, 0)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal - Tot_Desc, monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
            End If


            JStringDiscounts.Append("],")
        End If


        'Preparando y corrigiendo la sumatoria del iva 
        '''''''''''''''''''''''

        Dim TaxAmountTot As Double
        ' TaxAmount needs at least three elements, and BasesImpo at least five because index 4 is
        ' read for the totals. Slots 0 and 1 are sent with tax code "01" at rates Iva1 and Iva2,
        ' and slot 2 with code "04" at Iva3. Only positive slots appear, and with no positive
        ' total the tax_totals key is left out.
        TaxAmountTot = TaxAmount(0) + TaxAmount(1) + TaxAmount(2)

        Dim IndTax As Boolean = False
        If TaxAmountTot > 0 Then
            JStringTaxes.Append("""tax_totals"": [")
            If TaxAmount(0) > 0 Then
                JStringTaxes.Append("{""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(0), monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(0), monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                IndTax = True
            End If

            If TaxAmount(1) > 0 Then
                If IndTax = True Then JStringTaxes.Append(",")
                JStringTaxes.Append("{""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(1), monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(1), monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                IndTax = True
            End If

            If TaxAmount(2) > 0 Then
                If IndTax = True Then JStringTaxes.Append(",")
                JStringTaxes.Append("{""tax_code"":""04"",""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(2), monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(2), monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                IndTax = True
            End If

            JStringTaxes.Append("],")
        End If

        Dim namedcStringTotalLegal As String = "legal_monetary_totals"

        ' Debit notes label the totals block "requested_monetary_totals"; invoices and credit
        ' notes use "legal_monetary_totals".
        If Idtipoc = 2 Then namedcStringTotalLegal = "requested_monetary_totals"

        ' With Nsubtotal 1000, BasesImpo(4) 200, MontoTotalPropio 1190 and Tot_Recargo 50, the
        ' block reads line extension 1000, tax exclusive 800, tax inclusive 1140, charges 50 and
        ' payable 1190. These header totals come from the caller's figures and are never
        ' recomputed from the grid lines below.
        Dim SubtotalStricsin As Double = Nsubtotal - BasesImpo(4)

        JStringTotales.Append("""" & namedcStringTotalLegal & """" & ": {""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, monedaherr), decTot, 0)).Replace(",", ".") & """,""tax_exclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, SubtotalStricsin, monedaherr), decTot, 0)).Replace(",", ".") & """,""tax_inclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio - Tot_Recargo, monedaherr), decTot, 0)).Replace(",", ".") & """,""allowance_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, monedaherr), decTot, 0)).Replace(",", ".") & """,""charge_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, monedaherr), decTot, 0)).Replace(",", ".") & """,""payable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio, monedaherr), decTot, 0)).Replace(",", ".") & """" & "},")

        Dim itemstablar As String = "invoice_lines"

        If Idtipoc = 1 Then 'Debe Diferir para Ncredito: "credit_note_lines"
            itemstablar = "credit_note_lines"
        ElseIf Idtipoc = 2 Then 'Debe Diferir para Ndebito: "debit_note_lines"
            itemstablar = "debit_note_lines"
        End If

        'Detalles de ITEM 
        JStringDetails.Append("""" & itemstablar & """" & ": [")
        '"{"unit_measure_code":"94","invoiced_quantity":"1.000000","line_extension_amount":"29.92","free_of_charge_indicator":false,"description":"Service 8.2020 (May 4 - May 31)","code":"SERVICE_01","type_item_identification_id":"3","price_amount":"29.92","base_quantity":"1.000000","tax_totals":[{"tax_code":"01","percent":"16","tax_amount":"4.28","taxable_amount":"26.78"}]}
        Dim Ind_elemName As Boolean = False
        ' Obji must be a DataGridView; any other object makes this conversion throw. The loop
        ' reads column 0 for quantity, 1 for code, 2 for description, 3 for unit price, 5 for tax
        ' name, 6, 13 and 16 for the percent. Every row counted by Rows.Count is sent as a line.
        Dim valorTableGrdM As DataGridView = Obji
        Dim rowataTable As Integer = valorTableGrdM.Rows.Count
        Dim i As Integer
        Dim ifUSDT2 As Byte ' Orientado para multimonedas
        For i = 0 To valorTableGrdM.Rows.Count - 1 'Debe incluir el ultimo row
            ifUSDT2 = 1
            If Val(valorTableGrdM.Item(13, i).Value) = 1 Then ifUSDT2 = 2
            'ValorPrecioNeto - ValorDescuentoRecargo
            Dim descorecargoPorcent As Double = 0
            ' A non-numeric percent cell counts as 0. The percent is subtracted from the line, so
            ' a negative value raises the line total.
            If IsNumeric(valorTableGrdM.Item(16, i).Value) Then 'Determina el procentaje
                descorecargoPorcent = valorTableGrdM.Item(16, i).Value
            End If
            ' Worked line: quantity 4, price 65000 and percent 5 give a gross of 260000, a
            ' reduction of 13000, a net of 247000 and a unit price of 61750. Quantity keeps 3
            ' decimals and money keeps decTot decimals, with each step rounded before the next one
            ' uses it.
            Dim ProductoCantidad As Double = My_Formati(valorTableGrdM.Item(0, i).Value, 3, 0)
            Dim ProductoPrecio As Double = My_Formati(valorTableGrdM.Item(3, i).Value, decTot, 0)
            Dim valorTotalSinDr As Double = My_Formati(ProductoPrecio * ProductoCantidad, decTot, 0)
            Dim valorDescuentoRecargo As Double = My_Formati(valorTotalSinDr * descorecargoPorcent / 100, decTot, 0)
            Dim valorTotalConDr As Double = My_Formati(valorTotalSinDr - valorDescuentoRecargo, decTot, 0)

            Dim cotetenido As String = valorTableGrdM.Item(6, i).Value

            Dim valimpConsul As Double = 0
            Dim valimp2Consul As Double = 0

            ' Both values are zero, so this step and valorSumTot leave the net unchanged.
            valorTotalConDr = My_Formati(valorTotalConDr - (valimpConsul + valimp2Consul), decTot, 0)
            Dim valorSumTot As Double = My_Formati(valorDescuentoRecargo + valimpConsul - valimp2Consul, decTot, 0)

            MontoTotalPropioR += valorDescuentoRecargo

            Dim ProductoIVA As Double = DevTaxNowValorDbl(valorTableGrdM.Item(5, i).Value)
            Dim ProductoIMPuesto As Double = 0
            ' A zero quantity makes this 0 divided by 0, which is NaN for Double. That NaN then
            ' reaches the price formatting.
            Dim NuevoPrecio = valorTotalConDr / ProductoCantidad

            'pecio Unitario = (Valor Total de Item sin Impuestos 247800.84/Cantidad 4)

            Dim ubunspc = ""

            If Ind_elemName = True Then
                JStringDetails.Append(",")
            End If
            ' Each line uses unit code "94" and item identification type "999". Commas are removed
            ' from the description before JsonTexto. Line and unit amounts use the same conversion
            ' and comma-to-dot chain as the header amounts.
            JStringDetails.Append("{""unit_measure_code"":""94"",""invoiced_quantity"":""" & ProductoCantidad & """,""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorTotalConDr, monedaherr), decTot, 0)).Replace(",", ".") & """,""free_of_charge_indicator"":" & "false" & ",""description"":""" & JsonTexto(CStr(valorTableGrdM.Item(2, i).Value).Replace(",", "")) & """,""code"":""" & JsonTexto(Convert.ToString(valorTableGrdM.Item(1, i).Value)) & """,""item_identification_type_code"":""999"",""price_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, NuevoPrecio, monedaherr), decTot, 0)).Replace(",", ".") & """,""base_quantity"":""" & ProductoCantidad & """")


            ' Lines with a positive tax rate get a one-element tax_totals array. If the name in
            ' column 5 equals none of the three DevTaxNameSTR names, the array holds an empty
            ' object, "tax_totals": [{}].
            If ProductoIVA > 0 Then
                JStringDetails.Append(",")
                JStringDetails.Append("""tax_totals"": [{")
                ' The line net is rebuilt from the unit price, so 61750 × 4 gives back 247000.
                ' Rounding of NuevoPrecio is not applied here, so the base can differ from the
                ' line amount in its last decimals.
                Dim valorSinDR = NuevoPrecio * ProductoCantidad
                ' The line's tax name must equal one of the three DevTaxNameSTR names. The rate is
                ' Format(Iva, "00.00") with commas and dots removed and "0." in front, read by Val, so 19
                ' gives 0.19 and 5 gives 0.05; rates must be under 100. Here the base is the line
                ' net total, so 247000 at 19% gives 46930.
                If valorTableGrdM.Item(5, i).Value = DevTaxNameSTR(1) Then
                    Dim valorItemImpuesto As Double = My_Formati(valorSinDR * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot, 0)
                    JStringDetails.Append("""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorItemImpuesto, monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorSinDR, monedaherr), decTot, 0)).Replace(",", ".") & """")

                ElseIf valorTableGrdM.Item(5, i).Value = DevTaxNameSTR(2) Then
                    Dim valorItemImpuesto As Double = My_Formati(valorSinDR * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot, 0)
                    JStringDetails.Append("""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorItemImpuesto, monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorSinDR, monedaherr), decTot, 0)).Replace(",", ".") & """")

                ElseIf valorTableGrdM.Item(5, i).Value = DevTaxNameSTR(3) Then
                    Dim valorItemImpuesto As Double = My_Formati(valorSinDR * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot, 0)
                    JStringDetails.Append("""tax_code"":""04"",""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorItemImpuesto, monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorSinDR, monedaherr), decTot, 0)).Replace(",", ".") & """")

                End If
                JStringDetails.Append("}]")
            End If
            JStringDetails.Append("}")
            ' Set after the first line so that every later line is preceded by a comma. An empty
            ' grid yields an empty array.
            Ind_elemName = True
        Next
        JStringDetails.Append("]")

        'Armando el JSON-AND
        datatojson.Append("{" & _
                           JStringArm.ToString & JStringcust.ToString & JStringpay.ToString & JStringDiscounts.ToString & JStringTaxes.ToString & JStringTotales.ToString & JStringDetails.ToString & "}")

        ' The body holds, in order: header with optional billing reference, customer, payments,
        ' optional allowances, optional taxes, totals, then lines.
        Dim ResultadoStr As String = PostComProcesar(Endpoin, datatojson.ToString, "Bearer " & TokenMainEmisionCO)
        If AdministraResultadoX(ResultadoStr) Then
            ResultadoEnvio = "201|" & LocalAnswer
        Else
            ResultadoEnvio = "199|" & LocalAnswer
            ' Nrft is "0" on every call coming from ProcesaInvoice. Whenever the service does not
            ' approve, the reserved number is therefore handed back with the same "t" key used to
            ' reserve it.
            If Nrft = "0" Then
                DisminuirNumbers("t"c)
            End If
            Dim STRsavecarpetaploadget As String = RutaLocal.ToString & EmpFolder & "Errores\"
            ' One error file per day, named with day and month without leading zeros, for example
            ' "JsonError-5-3-" plus the year. Each failed payload is appended to that day's file.
            Dim filenameX As String = STRsavecarpetaploadget & "JsonError-" & Today.Day & "-" & Today.Month & "-" & Today.Year & ".txt"
            GuardarCualquierDato_Append(filenameX, datatojson.ToString)
        End If
        Return ResultadoEnvio
    End Function


    ''' <summary>
    ''' Builds and posts the POS document. A sale uses code "20" with operation "10" on the POS
    ''' endpoint. Idtipoc 1 uses "94" and Idtipoc 2 uses "93"; both post to the
    ''' credit-note-equivalent endpoint with the PrefijoNAjuste prefix. Unlike the regular builder,
    ''' it adds cash register, customer benefit and software blocks, and reserves and releases
    ''' numbers with the "u" key.
    ''' </summary>
    Private Function ProcesarDocEPOS(Idtipoc As Short, Nrft As String, NrofctAfectada As String, det_Pago As String, Obji As Object, MontoTotalPropio As Double, MontoTotalThirds As Double,
                                   Nsubtotal As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, Ndireccione As String,
                                   Ntelefcliente As String, Nemail As String, itipocon As String, iTipoPer As String, iIdentifica As String, codextras As String, FechaEmite As String, FechaVence As String,
                                   NPedido As String, Nvendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String,
                                   Mipago1 As Double, MensajeNuevo As String, PedNum As Integer, BasesImpo() As Double, TaxAmount() As Double, BasesImpoThrids() As Double, TaxAmountThirds() As Double,
                                   NmontoIGTF As Double, NmonedaFCT As String, NtasaCambio As Double, Fechaafect As String, ELmotivo As String, Cod_uuid As String,
                                   MontoFCtAfect As Double, Reteniva As Double, RetenIslr As Double) As String

        Dim MsjError As String = "Error de proceso de facturación al recuperar el numero de Documento"


        Dim NumeroDocumento As String
        Dim PrefixDocument As String

        'Estableciendo las fechas desde formateo dd/mm/yyyy-horainversa
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim Femisiona As String = FechaFormatedYMD(FechaEmite).Replace("/", "-")
        Dim FVencimiento As String = FechaFormatedYMD(FechaVence).Replace("/", "-")
        If Fechaafect <> "" Then Fechaafect = FechaFormatedYMD(Fechaafect).Replace("/", "-")

        Dim horaActual As String = Format(Microsoft.VisualBasic.DateAndTime.TimeOfDay, "HH:mm:ss")
        If Nemail = "" Then Nemail = NemailTrash
        Dim NrofctAfectadaR As String
        Dim MontoTotalPropioR As Double = 0
        Dim monedaherr As String = "COP"
        '''''''''''''''''''''''''''''
        'Debemos establecer si usa POS
        Dim tipoOperadorC As String = "10"
        Dim typeDocument As String = "20"
        Dim Endpoin As String = "/api/v1/service/pos"
        If Idtipoc = 1 Then
            typeDocument = "94" 'Debe diferir para Ntcredito
            tipoOperadorC = "20"
            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("u"c)
                NrofctAfectadaR = NrofctAfectada
                If NCreditoGeneral = 0 Then
                    Return MsjError
                End If
            Else
                NCreditoGeneral = Nrft
            End If
            NumeroDocumento = NCreditoGeneral
            PrefixDocument = PrefijoNAjuste


            Endpoin = "/api/v1/service/credit-note-equivalent"

        ElseIf Idtipoc = 2 Then
            'ND o ED
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            typeDocument = "93" 'Debe diferir para Ntdebito
            tipoOperadorC = "30"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("u"c)
                NrofctAfectadaR = NrofctAfectada
                If NDebitogeneral = 0 Then
                    Return MsjError
                End If
            Else
                NDebitogeneral = Nrft
            End If
            NumeroDocumento = NDebitogeneral
            PrefixDocument = PrefijoNAjuste

            Endpoin = "/api/v1/service/credit-note-equivalent"
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Else 'Factura


            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("u"c)
                If NFacturaGeneral = "0" Then
                    Return MsjError
                End If
            Else
                NFacturaGeneral = Nrft
            End If
            NumeroDocumento = NFacturaGeneral
            PrefixDocument = PrefijoInvoice2
        End If


        Dim ResultadoEnvio As String = "199|Error no Identificado"

        Dim datatojson = New StringBuilder
        datatojson.Clear()
        Dim responseDocumentID As String

        Dim JStringArm As New StringBuilder
        Dim JStringcust As New StringBuilder
        Dim JStringTaxes As New StringBuilder
        Dim JStringpay As New StringBuilder
        Dim JStringTotales As New StringBuilder
        Dim JStringDetails As New StringBuilder

        JStringArm.Clear()
        JStringcust.Clear()
        JStringpay.Clear()
        JStringTaxes.Clear()
        JStringTotales.Clear()
        JStringDetails.Clear()

        ' Only Idtipoc 1 carries a billing_reference here, and the affected number is sent as
        ' given, not upper-cased.
        If Idtipoc = 1 Then
            JStringArm.Append("""billing_reference"": {""number"":""" & JsonTexto(NrofctAfectada) & """,""uuid"":""" & JsonTexto(Cod_uuid) & """,""issue_date"":""" & Fechaafect & """},""discrepancy_response"":{""correction_concept_code"":""2""}," _
                          )
        End If

        JStringArm.Append("""number"":""" & NumeroDocumento & """,""prefix"":""" & PrefixDocument & """,""operation_type_code"":""" & tipoOperadorC & """,""document_type_code"":""" & typeDocument & """,""resolution_number"":" & ResoltionNUmber & ",""date"":""" & Femisiona & """,""time"":""" & horaActual & """,""currency_type_code"":""COP"",")

        JStringArm.Append("""send"":true,")

        ' The cash register block names the current station and operator and uses PedNum as the
        ' sale reference. Its subtotal is formatted without the comma-to-dot Replace used for the
        ' other amounts.
        JStringArm.Append("""cash_register"": {""name"":""" & EstacionDiarioTurno & """,""ubication"":""" & "Almacen" & """,""cashier"":""" & OperadorDiariodeTurno & """,""type"":""" & "Caja de Venta" & """,""sale_reference"":""" & PedNum & """,""subtotal"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, monedaherr), decTot, 0)) & """" & "},")

        ' Every POS document reports the fixed value 20 as benefit points. The customer
        ' identification here is a quoted string, unlike the unquoted number in the customer
        ' block.
        Dim puntosinc As Integer = 20
        JStringArm.Append("""customer_benefits"": {""identification_number"":""" & JsonTexto(cii) & """,""name"":""" & JsonTexto(clinti) & """,""points"":""" & puntosinc & """" & "},")

        ' The software block is made of fixed literal texts and needs no input.
        JStringArm.Append("""software_manufacturer"": {""software_developer"":""" & "Sistemas DordaBex" & """,""registration_name"":""" & "Sistemas DordaBex" & """,""software_name"":""" & "Sistemas DordaBex - Hotel " & """" & "},")


        Dim countiCode As String = "05001"
        Dim varDataAray() As String
        varDataAray = Split(codextras, "*")
        If UBound(varDataAray) > 3 Then
            countiCode = varDataAray(1) & varDataAray(3)
        End If

        '''''''''''''''''''''''''''''''''''''''''''''
        Dim CobliType25 As Byte = 49
        If itipocon = "Común" Then
            CobliType25 = 48
        End If

        Dim COdeidentifica As Byte
        COdeidentifica = nxListados.DevIdentificaINT(iIdentifica)

        Dim COdeTipoPersona As Byte
        COdeTipoPersona = nxListados.DevjuridicoINT(iTipoPer)
        '''''''''''''''''''''''''''''''''''''''''''''''
        Ntelefcliente = Ntelefcliente.Replace("/", "").Replace(",", "")

        Dim ClieTipoDocCOC As String = COdeidentifica
        Dim ClieTipoPERSCOC As String = COdeTipoPersona
        Dim ClieValDigitCOC As String = ""
        Dim CliePaisFiscalCOC As String = CobliType25
        Dim ClieCityFiscalCOC As String = ""
        Dim LiabType As String = "R-99-PN"
        Dim idenficadorCliente As String = cii
        ' Same identification split as the regular builder. Here code "31" also switches the
        ' liability code from "R-99-PN" to "O-13"; every other identification type keeps
        ' "R-99-PN".
        If ClieTipoDocCOC = "31" Then
            idenficadorCliente = cii.Substring(0, cii.Length - 1)
            ClieValDigitCOC = cii.Substring(cii.Length - 1, 1)
            ClieTipoPERSCOC = "1"
            CliePaisFiscalCOC = CobliType25
            ClieCityFiscalCOC = """dv"":" & ClieValDigitCOC & ","
            LiabType = "O-13"
        End If
        'NIT 31 || RCN 13 || CE 22 || Pasaporte 41 o DocumentoExtranjeria 91
        'O-13 G-13 || R-99-PN
        Dim RegimeType As String = """liability_type_code"":""" & LiabType & """"

        ' identification_number and the dv value are written without quotes, so both must be
        ' numeric text. The other customer texts go through JsonTexto.
        JStringcust.Append("""customer"": {""identification_number"":" & idenficadorCliente & "," &
                           ClieCityFiscalCOC & """name"":""" & JsonTexto(clinti) & """,""phone"":""" & JsonTexto(Ntelefcliente) & """,""address"":""" & JsonTexto(Ndireccione) & """,""email"":""" & JsonTexto(Nemail) & """,""merchant_registration"":""No tiene"",""identification_type_code"":""" & ClieTipoDocCOC &
                           """,""language_code"":""es"",""organization_type_code"":""" & ClieTipoPERSCOC & """,""country_code"":""CO"",""municipality_code"":""" & countiCode & """,""regime_type_code"":""" & CliePaisFiscalCOC & """,""tax_code"":""01""," & RegimeType & "},")
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim payform_code As String = "1"
        If Cond_pago Then 'Aplica para cualquier pago que no sea de contado
            payform_code = "2"
        End If
        Dim payMetho_code As String = "1"
        JStringpay.Append("""payment_forms"": [")
        Dim PagosExists As Boolean
        'Montos de pagos independientes
        Dim EltaxAmount1 As Double


        ' The payment, allowance and tax blocks that follow use the same rules and number
        ' formatting as in the regular builder. The arrays must have the same lengths, and the
        ' payments array again holds exactly one element.
        If Cond_pago = True Then
            Dim dias As Integer = DateDiff(DateInterval.Day, CDate(Femisiona), CDate(FVencimiento))
            If dias <= 0 Then
                dias = 1
            End If
            JStringpay.Append("{""payment_form_code"":""" & payform_code & """,""payment_due_date"":""" & FVencimiento & """,""duration_measure"":""" & dias & """,""payment_method_code"":""" & payMetho_code & """" & "}")

            JStringpay.Append("],")

        Else
            Dim IndFistpay As Boolean = False
            If MontosPagados(0) > 0 Then ''''''''''''''''''''''''''''Para multiples pagos
                payMetho_code = "10"
                If IndFistpay Then JStringpay.Append(",")
                JStringpay.Append("{""payment_form_code"":""" & payform_code & """,""payment_method_code"":""" & payMetho_code & """}")
            Else
                payMetho_code = "1"
                If IndFistpay Then JStringpay.Append(",")
                JStringpay.Append("{""payment_form_code"":""" & payform_code & """,""payment_method_code"":""" & payMetho_code & """}")
            End If
            JStringpay.Append("],")
        End If

        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Dim addtionatagsApply As Boolean = False

        Dim JStringDiscounts As New StringBuilder
        JStringDiscounts.Clear()
        If Tot_Desc > 0 Or Tot_Recargo > 0 Then

            JStringDiscounts.Append("""allowance_charges"": [")

            If Tot_Desc > 0 Then
                JStringDiscounts.Append("{""charge_indicator"":false,""discount_code"":""01"",""allowance_charge_reason"":""Descuento"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, monedaherr), decTot, 0)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                addtionatagsApply = True
            End If

            If Tot_Recargo > 0 Then
                If addtionatagsApply Then JStringDiscounts.Append(",")
                JStringDiscounts.Append("{""charge_indicator"":true,""discount_code"":""00"",""allowance_charge_reason"":""Recargo"",""amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, monedaherr), decTot, 0)).Replace(",", ".") & """,""base_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal - Tot_Desc, monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
            End If
            JStringDiscounts.Append("],")

        End If


        'La resta de descuento ya esta obtenido de una base imponible con descuento

        'Preparando y corrigiendo la sumatoria del iva 
        '''''''''''''''''''''''

        Dim TaxAmountTot As Double
        TaxAmountTot = TaxAmount(0) + TaxAmount(1) + TaxAmount(2)

        Dim IndTax As Boolean = False
        If TaxAmountTot > 0 Then
            JStringTaxes.Append("""tax_totals"": [")
            If TaxAmount(0) > 0 Then
                JStringTaxes.Append("{""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(0), monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(0), monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                IndTax = True
            End If

            If TaxAmount(1) > 0 Then
                If IndTax = True Then JStringTaxes.Append(",")
                JStringTaxes.Append("{""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(1), monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(1), monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                IndTax = True
            End If

            If TaxAmount(2) > 0 Then
                If IndTax = True Then JStringTaxes.Append(",")
                JStringTaxes.Append("{""tax_code"":""04"",""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(2), monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(2), monedaherr), decTot, 0)).Replace(",", ".") & """" & "}")
                IndTax = True
            End If

            JStringTaxes.Append("],")
        End If
        Dim namedcStringTotalLegal As String = "legal_monetary_totals"

        If Idtipoc = 2 Then namedcStringTotalLegal = "requested_monetary_totals"
        ' BasesImpo(4) is subtracted to give the tax-exclusive amount, exactly as in the regular
        ' builder, and the totals again come from the caller rather than from the lines.
        Dim SubtotalStricsin As Double = Nsubtotal - BasesImpo(4)


        JStringTotales.Append("""" & namedcStringTotalLegal & """" & ": {""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Nsubtotal, monedaherr), decTot, 0)).Replace(",", ".") & """,""tax_exclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, SubtotalStricsin, monedaherr), decTot, 0)).Replace(",", ".") & """,""tax_inclusive_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio - Tot_Recargo, monedaherr), decTot, 0)).Replace(",", ".") & """,""allowance_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Desc, monedaherr), decTot, 0)).Replace(",", ".") & """,""charge_total_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Tot_Recargo, monedaherr), decTot, 0)).Replace(",", ".") & """,""payable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio, monedaherr), decTot, 0)).Replace(",", ".") & """" & "},")

        Dim itemstablar As String = "invoice_lines"

        If Idtipoc = 1 Then 'Debe Diferir para Ncredito: "credit_note_lines"
            itemstablar = "credit_note_lines"
        ElseIf Idtipoc = 2 Then 'Debe Diferir para Ndebito: "debit_note_lines"
            itemstablar = "debit_note_lines"
        End If
        JStringDetails.Append("""" & itemstablar & """" & ": [")
        '"{"unit_measure_code":"94","invoiced_quantity":"1.000000","line_extension_amount":"29.92","free_of_charge_indicator":false,"description":"Service 8.2020 (May 4 - May 31)","code":"SERVICE_01","type_item_identification_id":"3","price_amount":"29.92","base_quantity":"1.000000","tax_totals":[{"tax_code":"01","percent":"16","tax_amount":"4.28","taxable_amount":"26.78"}]}
        Dim Ind_elemName As Boolean = False
        Dim valorTableGrdM As DataGridView = Obji
        Dim rowataTable As Integer = valorTableGrdM.Rows.Count
        Dim i As Integer
        Dim ifUSDT2 As Byte 'Habilitado para multimomeda
        ' The line loop matches the regular builder: same columns, same rounding order, and the
        ' same NaN for a zero quantity.
        For i = 0 To valorTableGrdM.Rows.Count - 1 'Debe incluir el ultimo row
            ifUSDT2 = 1
            If Val(valorTableGrdM.Item(13, i).Value) = 1 Then ifUSDT2 = 2
            'ValorPrecioNeto - ValorDescuentoRecargo
            Dim descorecargoPorcent As Double = 0
            If IsNumeric(valorTableGrdM.Item(16, i).Value) Then 'Determina el procentaje
                descorecargoPorcent = valorTableGrdM.Item(16, i).Value
            End If
            Dim ProductoCantidad As Double = My_Formati(valorTableGrdM.Item(0, i).Value, 3, 0)
            Dim ProductoPrecio As Double = My_Formati(valorTableGrdM.Item(3, i).Value, decTot, 0)
            Dim valorTotalSinDr As Double = My_Formati(ProductoPrecio * ProductoCantidad, decTot, 0)
            Dim valorDescuentoRecargo As Double = My_Formati(valorTotalSinDr * descorecargoPorcent / 100, decTot, 0)
            Dim valorTotalConDr As Double = My_Formati(valorTotalSinDr - valorDescuentoRecargo, decTot, 0)

            Dim cotetenido As String = valorTableGrdM.Item(6, i).Value

            Dim valimpConsul As Double = 0
            Dim valimp2Consul As Double = 0

            valorTotalConDr = My_Formati(valorTotalConDr - (valimpConsul + valimp2Consul), decTot, 0)
            Dim valorSumTot As Double = My_Formati(valorDescuentoRecargo + valimpConsul - valimp2Consul, decTot, 0)

            MontoTotalPropioR += valorDescuentoRecargo

            Dim ProductoIVA As Double = DevTaxNowValorDbl(valorTableGrdM.Item(5, i).Value)
            Dim ProductoIMPuesto As Double = 0
            Dim NuevoPrecio = valorTotalConDr / ProductoCantidad

            'pecio Unitario = (Valor Total de Item sin Impuestos 247800.84/Cantidad 4)

            Dim ubunspc = ""

            If Ind_elemName = True Then
                JStringDetails.Append(",")
            End If
            JStringDetails.Append("{""unit_measure_code"":""94"",""invoiced_quantity"":""" & ProductoCantidad & """,""line_extension_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorTotalConDr, monedaherr), decTot, 0)).Replace(",", ".") & """,""free_of_charge_indicator"":" & "false" & ",""description"":""" & JsonTexto(CStr(valorTableGrdM.Item(2, i).Value).Replace(",", "")) & """,""code"":""" & JsonTexto(Convert.ToString(valorTableGrdM.Item(1, i).Value)) & """,""item_identification_type_code"":""999"",""price_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, NuevoPrecio, monedaherr), decTot, 0)).Replace(",", ".") & """,""base_quantity"":""" & ProductoCantidad & """")


            ' Lines with a positive rate but no matching tax name again produce an empty object
            ' inside tax_totals.
            If ProductoIVA > 0 Then
                JStringDetails.Append(",")
                JStringDetails.Append("""tax_totals"": [{")
                If valorTableGrdM.Item(5, i).Value = DevTaxNameSTR(1) Then
                    ' In this builder the taxable amount and the tax are based on the line net
                    ' total valorTotalConDr. 247000 at 19% gives 46930.
                    Dim valorItemImpuesto As Double = My_Formati(valorTotalConDr * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), decTot, 0)
                    JStringDetails.Append("""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva1) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorItemImpuesto, monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorTotalConDr, monedaherr), decTot, 0)).Replace(",", ".") & """")

                ElseIf valorTableGrdM.Item(5, i).Value = DevTaxNameSTR(2) Then
                    Dim valorItemImpuesto As Double = My_Formati(valorTotalConDr * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), decTot, 0)
                    JStringDetails.Append("""tax_code"":""01"",""percent"":""" & PrepararMontosDBLparaDB(Iva2) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorItemImpuesto, monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorTotalConDr, monedaherr), decTot, 0)).Replace(",", ".") & """")

                ElseIf valorTableGrdM.Item(5, i).Value = DevTaxNameSTR(3) Then
                    Dim valorItemImpuesto As Double = My_Formati(valorTotalConDr * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), decTot, 0)
                    JStringDetails.Append("""tax_code"":""04"",""percent"":""" & PrepararMontosDBLparaDB(Iva3) & """,""tax_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorItemImpuesto, monedaherr), decTot, 0)).Replace(",", ".") & """,""taxable_amount"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, valorTotalConDr, monedaherr), decTot, 0)).Replace(",", ".") & """")

                End If
                JStringDetails.Append("}]")
            End If
            JStringDetails.Append("}")
            Ind_elemName = True
        Next
        JStringDetails.Append("]")

        'Armando el JSON-AND
        datatojson.Append("{" & _
                           JStringArm.ToString & JStringcust.ToString & JStringpay.ToString & JStringDiscounts.ToString & JStringTaxes.ToString & JStringTotales.ToString & JStringDetails.ToString & "}")

        ' The body joins the same blocks in the same order as the regular builder. The cash
        ' register, benefit and software blocks travel inside the header fragment.
        Dim ResultadoStr As String = PostComProcesar(Endpoin, datatojson.ToString, "Bearer " & TokenMainEmisionCO)

        'Datos almacenados previos y obtenidos de la server
        '''''''''''''''''''''''''''''''
        If AdministraResultadoX(ResultadoStr) Then
            ResultadoEnvio = "201|" & LocalAnswer
        Else
            ResultadoEnvio = "199|" & LocalAnswer
            ' Gives the reserved number back with the same "u" key used for the reservation. Only
            ' a rejected or failed reply triggers this; an approved one keeps the number.
            If Nrft = "0" Then
                DisminuirNumbers("u"c)
            End If
            ' Rejected POS payloads are appended to the same daily JsonError file as regular
            ' documents, so one file can mix both kinds.
            Dim STRsavecarpetaploadget As String = RutaLocal.ToString & EmpFolder & "Errores\"
            Dim filenameX As String = STRsavecarpetaploadget & "JsonError-" & Today.Day & "-" & Today.Month & "-" & Today.Year & ".txt"
            GuardarCualquierDato_Append(filenameX, datatojson.ToString)
        End If
        Return ResultadoEnvio
    End Function
End Class
