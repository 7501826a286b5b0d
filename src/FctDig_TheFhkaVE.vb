' Sends requests to a remote electronic-invoicing REST service. It logs in with stored credentials
' and keeps the bearer token both in memory and in a local file. It posts hand-built JSON text to
' endpoints for emission, cancellation, numbering, e-mail, tracking, download and withholdings.
' Most entry points follow one path: make sure a token exists, map the caller's document type to a
' two-digit code, build the JSON, send it through PostComProcesar, and let
' AdministraResultadoTfhka or AdministraResultadoAnular turn the reply into the shared LocalAnswer
' field, which the entry point then returns behind a 201| or 199| prefix. Settings must be loaded
' by AbrirConfLocal before UrlLink and the credentials can be used; ObtenerTokenValid loads them
' whenever the user name is still empty.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

Public Class FctDig_TheFhkaVE
    ''' <summary>
    ''' Credentials read by AbrirConfLocal from parts 0 and 1 of the configuration text, and sent as
    ''' usuario and clave by both ObtenerTokenValid and RenewTokenValid.
    ''' </summary>
    Dim NuserTfhkaLocal As String
    Dim NpassTfhkaLocal As String
    ''' <summary>
    ''' Current bearer token, filled from the token file or from a login reply. The request methods
    ''' call ObtenerTokenValid only when this is empty, so an expired value held in memory is still
    ''' sent until a 401 reply makes a parser call RenewTokenValid.
    ''' </summary>
    Dim TfhTokenMain As String
    ''' <summary>
    ''' Expiry text exactly as the login reply gave it, in date T time form; ValidodoXfecha compares
    ''' it with the clock and Save_TokenLokal stores it next to the token.
    ''' </summary>
    Dim DateExpireToken As String
    ''' <summary>
    ''' Fallback recipient used by ProcesaInvoice and ProcesarRetencion when the caller passes no
    ''' e-mail; in that case the document is also marked with notificar No.
    ''' </summary>
    Dim EmailAlternativo As String
    ''' <summary>
    ''' Set to 1 by AbrirConfLocal only when part 3 of the configuration equals the text Enviar
    ''' Email al cliente offered by ListarConfOptions; any other text leaves it at 0.
    ''' </summary>
    Dim EnviarEmailconFct As Byte
    ''' <summary>
    ''' Set to True by AbrirConfLocal only when part 4 of the configuration equals the text Enviar
    ''' Items del documento; any other text leaves it False.
    ''' </summary>
    Dim ItemsDeatails As Boolean
    ''' <summary>
    ''' Branch number taken from part 18 of the configuration and sent as sucursal in the header of
    ''' every emitted document.
    ''' </summary>
    Dim NroSucursal As String
    ''' <summary>
    ''' Result text of the last parser call. AdministraResultadoTfhka and AdministraResultadoAnular
    ''' overwrite it, and each public method then returns it behind 201| or 199|. Because it is one
    ''' field per instance, two overlapping calls on the same object would overwrite each other's
    ''' result.
    ''' </summary>
    Dim LocalAnswer As String = ""
    Dim LlinkkDefault As String = "https://demoemision.thefactoryhka.com.ve/api/"
    ''' <summary>
    ''' Base address for all endpoints. Names such as Emision, Anular or Autenticacion are appended
    ''' directly, so the stored value must end with a slash. It comes from part 19 of the
    ''' configuration; LlinkkDefault is only handed out through GetLinkDefault.
    ''' </summary>
    Dim UrlLink As String
    ''' <summary>
    ''' Counts 401 failures seen by PostComProcesar, going 0, 1, 2 and back to 0 on the next one.
    ''' The parsers renew the token when it is above 0 and then clear it.
    ''' </summary>
    Dim RepeatValidTok As Int16 = 0
    ''' <summary>
    ''' Returns True when a usable token is in memory, in the token file, or can be obtained from
    ''' the authentication endpoint.
    ''' </summary>
    Friend Function CheckConexionTheFactoryHha() As Boolean
        Return ObtenerTokenValid()
    End Function
    ''' <summary>
    ''' Shows the first numbering range the service reports in a message box; True only when that
    ''' reply decodes with codigo 200.
    ''' </summary>
    Friend Function CheckCorrelativos() As Boolean
        Return ObtenerCorrelativos()
    End Function
    Friend Function GetLinkDefault() As String
        Return LlinkkDefault
    End Function

    ''' <summary>
    ''' Cancels an issued document. Idtipoc 1 to 5 map to 02 to 06, and anything else maps to 01.
    ''' The cancellation date is the caller's Nfecha, while the time comes from the system clock.
    ''' The result is 201| or 199| followed by the LocalAnswer text that AdministraResultadoAnular
    ''' left behind.
    ''' </summary>
    Friend Function AnularInvoice(ByVal Nserie As String, ByVal Idtipoc As Int16, ByVal NroFactura As String, ByVal NroControl As String, ByVal Observaciones As String, ByVal Nfecha As String, ByVal Nhora As String) As String
        Dim ErrorStrMake As String = "Error de proceso de facturaçión al recuperar el numero de Documento"
        ' The token is fetched only when none is held, and the result is not checked. A failed
        ' login still sends the request with an empty bearer value, and the service's reply
        ' decides the outcome.
        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        'serie": "A1B2C3D4",
        '   "tipoDocumento": "01",
        '   "numeroDocumento": "4",
        '   "motivoAnulacion": "ANULACION DE LA OPERACIÓN",
        'fechaAnulacion": "01-04-2025",
        'horaAnulacion": "12:14:21 pm"
        Dim TipoDocucumento As Byte = 1

        Dim Nrfiscal As String = NroFactura
        Dim TipocUstomerString = "01"
        If Idtipoc = 1 Then
            TipocUstomerString = "02"

        ElseIf Idtipoc = 2 Then
            TipocUstomerString = "03"

        ElseIf Idtipoc = 3 Then
            TipocUstomerString = "04"
        ElseIf Idtipoc = 4 Then
            TipocUstomerString = "05"
        ElseIf Idtipoc = 5 Then
            TipocUstomerString = "06"
        Else
            TipocUstomerString = "01"

        End If
        Dim LocalAnsewer As String = "199|Error no Identificado"
        Dim ConvertedInJson As New System.Text.StringBuilder
        ''##|fecha de facturacion: dd-mm-yyyy
        ''##|Hora de facturacion: Hh:mm:ss
        Dim NowHoreFactur As String = Now.ToString("hh:mm:ss tt")
        ' Cultures whose designator is p. m. or a. m. with a non-breaking space (ChrW(160)) are
        ' reduced to pm or am, so 12:14:21 p. m. becomes 12:14:21 pm. Under other cultures the
        ' designator passes through unchanged.
        NowHoreFactur = NowHoreFactur.Replace("p." & ChrW(160) & "m.", "pm").Replace("a." & ChrW(160) & "m.", "am")
        ConvertedInJson.Clear()
        ' Values are concatenated as they are, with no JSON escaping, so callers must keep double
        ' quotes and backslashes out of series, numbers and reasons. The same holds for every JSON
        ' body built in this class.
        ConvertedInJson.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & TipocUstomerString & """,""numeroDocumento"":""" _
                               & Nrfiscal & """,""motivoAnulacion"":""" & Observaciones & """,""fechaAnulacion"":""" & Nfecha & """,""horaAnulacion"":""" & NowHoreFactur & """}")
        Dim LinkBase As String = UrlLink & "" & "Anular"


        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        ' On success AdministraResultadoAnular sets LocalAnswer to true|| followed by the service
        ' mensaje. Otherwise it keeps its default text, so a failed call can return a nested text
        ' such as 199|199|Sin datos recibidos|0|0|0|0|0|0|0.
        If AdministraResultadoAnular(ResultDdataTfhka) Then
            ' 201|<JSON RESPUESTA EXITOSA)
            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer
        End If
        Return LocalAnsewer

    End Function
    ''' <summary>
    ''' Registers a range of document numbers, from NDocInicia to NDocFin, for one series and
    ''' document type. The type mapping here stops at 4: 1 to 4 become 02 to 05, and everything
    ''' else, including 5, becomes 01.
    ''' </summary>
    Friend Function AsignarNumeraciones(ByVal Nserie As String, ByVal Idtipoc As Int16, ByVal NDocInicia As String, ByVal NDocFin As String) As String
        Dim ErrorStrMake As String = "Error de proceso de facturaçión al recuperar el numero de Documento"

        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        Dim TipocUstomerString = "01"
        If Idtipoc = 1 Then
            TipocUstomerString = "02"

        ElseIf Idtipoc = 2 Then
            TipocUstomerString = "03"

        ElseIf Idtipoc = 3 Then
            TipocUstomerString = "04"
        ElseIf Idtipoc = 4 Then
            TipocUstomerString = "05"
        Else
            TipocUstomerString = "01"

        End If
        Dim LocalAnsewer As String = "199|Error no Identificado"
        Dim ConvertedInJson As New System.Text.StringBuilder
        ''##|fecha de facturacion: dd-mm-yyyy
        ''##|Hora de facturacion: Hh:mm:ss

        ConvertedInJson.Clear()
        ' detalleAsignacion is built by hand as an array holding exactly one range object.
        ConvertedInJson.Append("{""detalleAsignacion"":" _
                               & "[{""serie"":""" & Nserie & """,""tipoDocumento"":""" & TipocUstomerString & """," _
                               & """numeroDocumentoInicio"":""" & NDocInicia & """,""numeroDocumentoFin"":""" & NDocFin & """}" &
                               "]}")
        Dim LinkBase As String = UrlLink & "" & "AsignarNumeraciones"


        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        ' The reply is parsed by the emission parser, so LocalAnswer takes its layouts: true||...
        ' for codigo 200, false||... for codigo 201, and the default or error text otherwise.
        If AdministraResultadoTfhka(ResultDdataTfhka) Then
            ' 201|<JSON RESPUESTA EXITOSA)
            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer
        End If
        Return LocalAnsewer

    End Function
    ''' <summary>
    ''' Asks the service to e-mail an issued document. Here the type arrives as a code string: NCD,
    ''' NDB, NTE and RIV map to 02, 03, 04 and 05, and any other string, including an empty one,
    ''' maps to 01.
    ''' </summary>
    Friend Function EnviarEmailInvoice(ByVal Nserie As String, ByVal IDTipoc As String,
                                       ByVal NroControl As String, ByVal emailstr As String, Nrodoc As String) As String
        Dim LocalAnsewer As String = "199|Error no Identificado"

        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        Dim TipocUstomerString = "01"
        If IDTipoc = "NCD" Then
            TipocUstomerString = "02"
        ElseIf IDTipoc = "NDB" Then
            TipocUstomerString = "03"
        ElseIf IDTipoc = "NTE" Then
            TipocUstomerString = "04"
        ElseIf IDTipoc = "RIV" Then
            TipocUstomerString = "05"
        Else
            TipocUstomerString = "01"
        End If
        Dim ConvertedInJson As New System.Text.StringBuilder
        ConvertedInJson.Clear()
        ' emailstr goes into a single array element exactly as given. Unlike ProcesaInvoice, this
        ' method does no splitting on commas or semicolons.
        ConvertedInJson.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & TipocUstomerString & """," _
                               & """numeroDocumento"":""" & Nrodoc & """,""correos"": [""" & emailstr & """" &
                               "]}")
        Dim LinkBase As String = UrlLink & "" & "Correo/Enviar"

        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        If AdministraResultadoTfhka(ResultDdataTfhka) Then
            ' 201|<JSON RESPUESTA EXITOSA)
            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer
        End If

        Return LocalAnsewer

    End Function

    ''' <summary>
    ''' Downloads a document file into RutaArchivo. Returns True only when the transport status is "201" and the
    ''' service codigo is 200. Any exception, including a reply body that is not JSON, returns False
    ''' without a message box.
    ''' </summary>
    Friend Function DescargarDocInvoice(ByVal Nserie As String, ByVal IDTipoc As String,
                                       ByVal NroControl As String, Nrodoc As String, TipoArchivo As String, Optional RutaArchivo As String = "") As Boolean
        Try


            If TfhTokenMain = "" Then
                ObtenerTokenValid()
            End If

            Dim TipocUstomerString = "01"
            If IDTipoc = "NCD" Then
                TipocUstomerString = "02"
            ElseIf IDTipoc = "NDB" Then
                TipocUstomerString = "03"
            ElseIf IDTipoc = "NTE" Then
                TipocUstomerString = "04"
            ElseIf IDTipoc = "RIV" Then
                TipocUstomerString = "05"
            Else
                TipocUstomerString = "01"
            End If
            Dim ConvertedInJson As New System.Text.StringBuilder
            ConvertedInJson.Clear()
            ConvertedInJson.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & TipocUstomerString & """," _
                                   & """numeroDocumento"":""" & Nrodoc & """,""tipoArchivo"":""" & TipoArchivo & """" &
                                   "}")
            Dim LinkBase As String = UrlLink & "" & "DescargaArchivo"

            Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
            ' A pipe is appended so that index 1 exists even when the reply has no separator. Only
            ' the text between the first and second pipe is decoded, so a body that itself
            ' contains a pipe is cut off at that point.
            Dim siderealizado As String() = Split(ResultDdataTfhka & "|", "|")
            Dim JsSeriallix As New JavaScriptSerializer
            ' The error text is built before the transport status is checked. A 199|<exception
            ' message> reply therefore fails to deserialize here and ends in the Catch, which
            ' returns False.
            Dim LoccalDecodeResult As ResponseDataDescarga = JsSeriallix.Deserialize(Of ResponseDataDescarga)(siderealizado(1))
            Dim SiDocuemntorecuperado As Boolean = True
            Dim ErrorResult As String = LoccalDecodeResult.mensaje & ", Error: " & LoccalDecodeResult.codigo

            'Validar si la descargaa fue exitosa
            Dim SiDocumtenoOk As Boolean = False
            ' 201 is the marker PostComProcesar puts in front of an HTTP 200 body; the service's
            ' own codigo is checked separately below.
            If siderealizado(0) = "201" Then
                Dim archivoBase64 As String = LoccalDecodeResult.archivo
                If LoccalDecodeResult.codigo = 200 Then
                    ' The file comes in Base64 and is written where the caller asked.
                    If RutaArchivo <> "" Then File.WriteAllBytes(RutaArchivo, Convert.FromBase64String(archivoBase64))
                    ' True is also returned for codigo 200 when RutaArchivo is empty, even though
                    ' no file is written in that case.
                    SiDocumtenoOk = True

                Else
                    MsgBox(ErrorResult, MsgBoxStyle.Exclamation, "Resultado con Errores")
                End If
            Else
                ' 199|<CÓDIGO DE ERROR>|<MENSAJE DE ERROR>
                LocalAnswer = "199|" & ErrorResult & "|"
                MsgBox(ErrorResult, MsgBoxStyle.Exclamation, "Resultado con Errores")
            End If

            Return SiDocumtenoOk
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Queries the delivery tracking of a document. Here NroControl is what goes out as
    ''' numeroDocumento, while EnviarEmailInvoice sends its Nrodoc parameter in that field.
    ''' </summary>
    Friend Function RatrearEmailInvoice(ByVal Nserie As String, ByVal IDTipoc As String,
                                       ByVal NroControl As String) As String
        Dim LocalAnsewer As String = "199|Error no Identificado"

        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        Dim TipocUstomerString = "01"
        If IDTipoc = "NCD" Then
            TipocUstomerString = "02"
        ElseIf IDTipoc = "NDB" Then
            TipocUstomerString = "03"
        ElseIf IDTipoc = "NTE" Then
            TipocUstomerString = "04"
        ElseIf IDTipoc = "RIV" Then
            TipocUstomerString = "05"
        Else
            TipocUstomerString = "01"
        End If
        Dim ConvertedInJson As New System.Text.StringBuilder
        ConvertedInJson.Clear()
        ConvertedInJson.Append("{""serie"":""" & Nserie & """,""tipoDocumento"":""" & TipocUstomerString & """," _
                               & """numeroDocumento"":""" & NroControl & """" &
                               "}")
        Dim LinkBase As String = UrlLink & "" & "Rastreo"

        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        If AdministraResultadoTfhka(ResultDdataTfhka) Then
            ' 201|<JSON RESPUESTA EXITOSA)
            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer
        End If

        Return LocalAnsewer

    End Function
    ''' <summary>
    ''' Turns a status|json reply from PostComProcesar or GetDeleteComProcesar into LocalAnswer. It
    ''' returns True only when the transport marker is 201 and codigo is 200. Any failure that got
    ''' as far as a decoded body is also shown in a message box. The success text is pipe-separated
    ''' in a fixed layout: flag, empty, control number, 00, 0000, the assignment date twice, and the
    ''' document number.
    ''' </summary>
    Friend Function AdministraResultadoTfhka(ByVal errltexto As String) As Boolean
        ' This default stays in place when the reply is empty, when decoding throws, or when a 201
        ' transport carries a codigo other than 200 or 201.
        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then
            Return False
        End If
        Try

            ' The appended pipe guarantees an index 1. For example, 199|timeout splits into 199,
            ' timeout and an empty string, and the message part is compared below.
            Dim sidescompone() As String = Split(errltexto & "|", "|")
            Dim salida As String = sidescompone(1)
            ' A 401 is recognised only by this exact WebException message text, captured in
            ' PostComProcesar. If the runtime words the message differently, the text falls
            ' through to JSON decoding, which throws, and the method returns False.
            If salida = "Error en el servidor remoto: (401) No autorizado." Then
                LocalAnswer = "199|" & salida & "|0|0|0|0|0|0|0"
                ' PostComProcesar has already counted this 401, wrapping from 2 back to 0. When
                ' the counter is above 0 the token is renewed here and the counter cleared. The
                ' failed request is not sent again, so the caller still gets False.
                If RepeatValidTok > 0 Then
                    RenewTokenValid()
                    RepeatValidTok = 0

                End If
                Return False
            End If

            Dim JsSeriallix As New JavaScriptSerializer
            ' Only the text up to the next pipe is decoded. A body containing a pipe fails here
            ' and ends in the Catch.
            Dim LoccalDecodeResult As ResponseDataTfHka = JsSeriallix.Deserialize(Of ResponseDataTfHka)(sidescompone(1))
            Dim SiDocuemntorecuperado As Boolean = True
            Dim ErrorResult As String = LoccalDecodeResult.mensaje & ", Error: " & LoccalDecodeResult.codigo


            'Validar si el documento fue emitdo
            Dim SiDocumtenoOk As Boolean = False
            If sidescompone(0) = "201" Then
                ' codigo 200 means success. For example, a resultado with numeroControl 00-123 and
                ' numeroDocumento 45 produces true||00-123|00|0000|<fecha>|<fecha>|45.
                If LoccalDecodeResult.codigo = "200" Then
                    Dim numctr As String = LoccalDecodeResult.resultado.numeroControl
                    Dim rangoAsignado As String = LoccalDecodeResult.resultado.rangoAsignado
                    Dim fechaAsignacionNumeroControl As String = LoccalDecodeResult.resultado.fechaAsignacionNumeroControl
                    Dim numeroDocumento As String = LoccalDecodeResult.resultado.numeroDocumento

                    LocalAnswer = "true||" & numctr & "|00|0000|" & fechaAsignacionNumeroControl & "|" & fechaAsignacionNumeroControl & "|" & numeroDocumento
                    SiDocumtenoOk = True

                ElseIf LoccalDecodeResult.codigo = "201" Then
                    Dim numctr As String = LoccalDecodeResult.resultado.numeroControl
                    Dim rangoAsignado As String = LoccalDecodeResult.resultado.rangoAsignado
                    Dim fechaAsignacionNumeroControl As String = LoccalDecodeResult.resultado.fechaAsignacionNumeroControl
                    Dim numeroDocumento As String = LoccalDecodeResult.resultado.numeroDocumento

                    LocalAnswer = "false||" & numctr & "|00|0000|" & fechaAsignacionNumeroControl & "|" & fechaAsignacionNumeroControl & "|" & numeroDocumento
                    SiDocumtenoOk = False
                    MsgBox(ErrorResult, MsgBoxStyle.Exclamation, "Resultado con Errores")
                Else

                    'In que devuelva errores la repuesta
                    Dim ErroresRecibidos As String = ""
                    ' Validation messages are added to the message box one per line. LocalAnswer
                    ' is not changed in this branch, so the caller receives the default Sin datos
                    ' recibidos text.
                    If LoccalDecodeResult.validaciones IsNot Nothing Then
                        Try
                            Dim itb As Integer
                            For itb = 0 To LoccalDecodeResult.validaciones.Count - 1
                                ErroresRecibidos += vbNewLine & LoccalDecodeResult.validaciones(itb)
                            Next

                        Catch ex As Exception

                        End Try
                    End If

                    MsgBox(ErrorResult & ErroresRecibidos, MsgBoxStyle.Exclamation, "Resultado con Errores")

                End If

            Else
                ' 199|<CÓDIGO DE ERROR>|<MENSAJE DE ERROR>
                LocalAnswer = "199|" & ErrorResult & "|"
                ' Reached when the body decoded but the HTTP status was not 200. LocalAnswer then
                ' becomes 199|<mensaje>, Error: <codigo>| with a trailing pipe.
                MsgBox(ErrorResult, MsgBoxStyle.Exclamation, "Resultado con Errores")
            End If

            Return SiDocumtenoOk
        Catch ex As Exception
            ' Any exception returns False with LocalAnswer at its default, including JSON that
            ' does not decode and a missing resultado on a codigo 200 or 201 reply.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same flow as AdministraResultadoTfhka, but for cancellations. Success needs transport 201
    ''' and codigo 200, and it sets LocalAnswer to true|| followed by the service mensaje. There is
    ''' no codigo 201 branch and no list of validation messages.
    ''' </summary>
    Friend Function AdministraResultadoAnular(ByVal errltexto As String) As Boolean

        LocalAnswer = "199|Sin datos recibidos|0|0|0|0|0|0|0"
        If errltexto = "" Then
            Return False
        End If
        Try
            Dim sidescompone() As String = Split(errltexto & "|", "|")
            Dim salida As String = sidescompone(1)
            If salida = "Error en el servidor remoto: (401) No autorizado." Then
                LocalAnswer = "199|" & salida & "|0|0|0|0|0|0|0"
                If RepeatValidTok > 0 Then
                    RenewTokenValid()
                    RepeatValidTok = 0

                End If
                Return False
            End If

            Dim JsSeriallix As New JavaScriptSerializer
            Dim LoccalDecodeResult As ResponseDataTfHka = JsSeriallix.Deserialize(Of ResponseDataTfHka)(sidescompone(1))
            Dim SiDocuemntorecuperado As Boolean = True
            Dim ErrorResult As String = LoccalDecodeResult.mensaje & ", Error: " & LoccalDecodeResult.codigo

            'Validar si la anulacion fue existosa
            Dim SiDocumtenoOk As Boolean = False
            If sidescompone(0) = "201" Then
                If LoccalDecodeResult.codigo = 200 Then

                    LocalAnswer = "true||" & LoccalDecodeResult.mensaje

                    SiDocumtenoOk = True

                Else
                    MsgBox(ErrorResult, MsgBoxStyle.Exclamation, "Resultado con Errores")
                End If
            Else
                ' 199|<CÓDIGO DE ERROR>|<MENSAJE DE ERROR>
                LocalAnswer = "199|" & ErrorResult & "|"
                MsgBox(ErrorResult, MsgBoxStyle.Exclamation, "Resultado con Errores")
            End If

            Return SiDocumtenoOk
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the configuration text from the Servicios folder under RutaMain and EmpFolder. Lines
    ''' are joined without separators, so the parts must fit the || layout that AbrirConfLocal
    ''' splits. A missing file or any read error returns an empty string.
    ''' </summary>
    Public Function OpenConfDfacture() As String
        Dim fileString As Object

        fileString = RutaMain.ToString & EmpFolder & "Servicios\" & "confTfhkadVe_Key.dll"
        Try
            If My.Computer.FileSystem.FileExists(fileString) = False Then
                Return ""
            Else
                Dim serverData As String = ""
                ' Save_ConfDfacture and Save_TokenLokal use the same file number 1, so none of
                ' these calls may run while another holds that number open.
                FileOpen(1, fileString, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                While Not EOF(1)
                    serverData = serverData & LineInput(1)
                End While
                FileClose(1)
                Return serverData
            End If
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the configuration file with toprint plus a line break. AbrirConfLocal later
    ''' expects the parts joined by || in the positions it reads.
    ''' </summary>
    Public Function Save_ConfDfacture(ByVal toprint As String) As Boolean
        Dim fileString As Object

        ' Same path as OpenConfDfacture; OpenMode.Output truncates whatever the file held before.
        fileString = RutaMain.ToString & EmpFolder & "Servicios\" & "confTfhkadVe_Key.dll"
        Try
            FileOpen(1, fileString, OpenMode.Output)
            PrintLine(1, toprint)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills the shared configuration form with captions and choices. The combo texts are the exact
    ''' strings AbrirConfLocal compares against parts 3 and 4, so changing a text here without
    ''' changing it there turns that option off.
    ''' </summary>
    Friend Sub ListarConfOptions()


        Fact_digi_config.Lbldet1.Text = "Usuario"
        Fact_digi_config.Lbldet2.Text = "Password"
        Fact_digi_config.Lbldet3.Text = "Correo Default"
        Fact_digi_config.Lbldet3Ext.Text = "Nro. Sucursal"
        Fact_digi_config.Lbldet4Ext.Text = "URL del Servicio"

        Fact_digi_config.Lbldet4.Text = "Opciones de Envío"
        Fact_digi_config.CmbM1.Items.Clear()
        Fact_digi_config.CmbM1.Items.Add("Enviar Email al cliente")
        Fact_digi_config.CmbM1.Items.Add("No Enviar Email al cliente")

        Fact_digi_config.Lbldet5.Text = "Detalle de Items"
        Fact_digi_config.CmbM2.Items.Clear()
        Fact_digi_config.CmbM2.Items.Add("Enviar Items del documento")
        Fact_digi_config.CmbM2.Items.Add("No Enviar Items del documento")

        Fact_digi_config.Lbldet6.Text = "Retenciones de Impuestos"
        Fact_digi_config.CmbM3.Items.Clear()
        Fact_digi_config.CmbM3.Items.Add("Aplicar Retenciones de Impuestos")
        Fact_digi_config.CmbM3.Items.Add("No Aplicar Retenciones de Impuestos")

        ' The fourth caption is set to No definido and its combo is left without options.
        Fact_digi_config.Lbldet7.Text = "No definido"
        Fact_digi_config.CmbM4.Items.Clear()


    End Sub

    ''' <summary>
    ''' Returns the colon-separated piece at position nint, or an empty string when there are not
    ''' enough pieces. For example, "codigo":200 with nint 1 gives 200. A value that itself contains
    ''' colons is cut at the first of them.
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String
        ' The extra colon makes index 1 exist even without a separator: abc splits into abc and an
        ' empty string, so index 1 returns empty instead of throwing.
        Dim [importS]() As String = Split(alm & ":", ":")
        Try

            Return [importS](nint)

        Catch ex As Exception

            Return ""

        End Try

    End Function
    ''' <summary>
    ''' Posts JSON text, with an optional Authorization header, and returns one string. HTTP 200
    ''' gives 201|&lt;body&gt;, any other status that does not throw gives
    ''' &lt;status&gt;|&lt;body&gt;, and any failure gives 199|&lt;exception message&gt;.
    ''' GetResponse throws a WebException for error statuses, so for those only the exception
    ''' message is returned, not the body.
    ''' </summary>
    Private Function PostComProcesar(ByVal laadressStr As String,
                                     ByVal paramSTR As String, ByVal TokenBearer As String) As String

        Dim Link As String = laadressStr
        Dim request As WebRequest = WebRequest.Create(Link)
        request.Method = "POST"
        request.ContentType = "application/json"
        ' Login requests pass an empty string, so no Authorization header is added to them.
        If TokenBearer <> "" Then
            request.Headers.Add("Authorization", TokenBearer)
        End If

        Dim encoding As New System.Text.UTF8Encoding()
        Dim data As Byte() = encoding.GetBytes(paramSTR)

        Try
            ' Escribir los datos en el stream de la solicitud
            Using stream As Stream = request.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using

            ' Obtener la respuesta del servidor
            Dim response As WebResponse = request.GetResponse()
            Dim LteststringFinal As String = "Ninguna"

            ' WebRequest.Create returns an HttpWebRequest for http and https addresses, which is
            ' why the response can be cast to HttpWebResponse.
            Dim statusCode As Integer = CType(response, HttpWebResponse).StatusCode
            Dim dataStream As Stream
            dataStream = response.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            ' The whole body is read into memory before the reader and the response are closed.
            Dim textoString As String = reader.ReadToEnd()
            reader.Close()
            response.Close()
            LteststringFinal = textoString

            ' HTTP 200 is turned into the 201 marker that every parser in this class checks for.
            ' Any other code, such as 202, is returned as 202|<body> and therefore counts as a
            ' failure.
            If statusCode = 200 Then
                LteststringFinal = "201|" & textoString
            Else
                LteststringFinal = statusCode & "|" & textoString
            End If
            Return LteststringFinal
        Catch ex As Exception

            Dim ErrStatus As String = ex.Message
            ' This is the same exact message text the parsers compare. The counter goes from 0 to
            ' 1, from 1 to 2, and from 2 back to 0.
            If ErrStatus = "Error en el servidor remoto: (401) No autorizado." Then
                If RepeatValidTok < 2 Then
                    RepeatValidTok += 1

                Else
                    RepeatValidTok = 0
                End If

            End If

            Return "199|" & ErrStatus
        End Try


    End Function
    ''' <summary>
    ''' Sends a request with the caller's method, with paramSTR as its body unless the method is
    ''' GET, and returns the same "status|body" form as PostComProcesar when the request completes.
    ''' On any exception the result is the text "False" (the Boolean converted to String), not a
    ''' "199|" marker.
    ''' </summary>
    Private Function GetDeleteComProcesar(ByVal emtgod As String, ByVal laadressStr As String,
                                     ByVal paramSTR As String, ByVal TokenBearer As String) As String

        Dim Link As String = laadressStr
        Dim request As WebRequest = WebRequest.Create(Link)

        ' emtgod is used as given; the retention methods pass GET or DELETE.
        request.Method = emtgod

        request.ContentType = "application/json"
        If TokenBearer <> "" Then
            request.Headers.Add("Authorization", TokenBearer)
        End If


        Dim encoding As New System.Text.UTF8Encoding()
        Dim data As Byte() = encoding.GetBytes(paramSTR)
        Try
            ' The body goes with every method that may carry one; a GET request cannot.
            If emtgod <> "GET" Then
                ' The request stream is opened only for methods that send a body.
                Using stream As Stream = request.GetRequestStream()
                    stream.Write(data, 0, data.Length)
                End Using
            End If
            ' Obtener la respuesta

            Dim Response As WebResponse = request.GetResponse()

            Dim statusCode As Integer = CType(Response, HttpWebResponse).StatusCode

            Dim dataStream As Stream
            dataStream = Response.GetResponseStream()
            Dim reader As New StreamReader(dataStream)
            Dim textoString As String = reader.ReadToEnd()
            reader.Close()
            Response.Close()

            Dim LteststringFinal As String = "Ninguna"
            LteststringFinal = textoString
            ' Same 200-to-201 translation as PostComProcesar, so the same parsers accept replies
            ' from both methods.
            If statusCode = 200 Then
                LteststringFinal = "201|" & textoString
            Else
                LteststringFinal = statusCode & "|" & textoString
            End If

            Return LteststringFinal
        Catch ex As Exception

            ' Unlike PostComProcesar, this method does no 401 counting, so a rejected token on
            ' these calls never raises RepeatValidTok.
            Dim DatosRespuesta As Boolean = False
            Return DatosRespuesta
        End Try


    End Function
    ''' <summary>
    ''' Loads credentials, options, branch and base address from the configuration text, whose parts
    ''' are separated by ||. It reads part 0 as user, 1 as password, 2 as fallback e-mail, 3 and 4
    ''' as option texts, 18 as branch and 19 as base URL. Reading parts 18 and 19 needs at least
    ''' twenty parts; with fewer, the exception is caught and False is returned.
    ''' </summary>
    Public Function AbrirConfLocal() As Boolean

        Try
            Dim opser As String = OpenConfDfacture()
            Dim conffinal() As String = Split(opser, "||")
            ' UBound below 8 means fewer than nine parts. An empty or missing file gives a single
            ' empty part, UBound 0.
            If UBound(conffinal) < 8 Then
                Return False
            End If

            NuserTfhkaLocal = conffinal(0)
            NpassTfhkaLocal = conffinal(1)
            EmailAlternativo = conffinal(2)
            NroSucursal = conffinal(18)
            UrlLink = conffinal(19)

            ' Both options are reset before the comparison, so reloading with changed text turns
            ' them off instead of keeping an earlier setting.
            EnviarEmailconFct = 0
            If conffinal(3) = "Enviar Email al cliente" Then
                EnviarEmailconFct = 1


            End If
            ItemsDeatails = False
            If conffinal(4) = "Enviar Items del documento" Then
                ItemsDeatails = True


            End If

            Return True


        Catch ex As Exception

            ' File number 1 is closed in case a configuration read left it open.
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the first character of an identification number, replacing a digit with V. For
    ''' example, J123 gives J, 123 gives V, and an empty string gives an empty string.
    ''' </summary>
    Private Function GetTipoCedulaCustomer(ByVal ndato As String) As String
        Dim AnswerforNdato As String = Left(ndato, 1)
        If IsNumeric(AnswerforNdato) Then
            AnswerforNdato = "V"

        End If

        Return AnswerforNdato

    End Function

    ''' <summary>
    ''' Returns True when the expiry text is still in the future. It expects date T time; only the
    ''' first eight characters of the time are used, so fractions and zone suffixes are dropped.
    ''' Empty text, a missing T, or any parse failure returns False, which makes ObtenerTokenValid
    ''' log in again.
    ''' </summary>
    Public Function ValidodoXfecha(ByVal ndatel As String) As Boolean

        Dim SiValido As Boolean = True
        If ndatel = "" Then
            Return False
        End If
        Try
            Dim cadenk As String = ndatel

            Dim sidevideDT As String() = Split(ndatel, "T")
            Dim Nfechfct As String = sidevideDT(0) 'Date like yyyy-mm-dd
            Dim HoraFct As String = Left(sidevideDT(1), 8)
            ' Both sides are rebuilt as text in the FechaFormatedYMD form plus HH:mm:ss, and then
            ' converted to DateTime with the current culture, so both compare in the same format.
            Dim FinalTimeexp As String = FechaFormatedYMD(Nfechfct) & " " & Format(CDate(HoraFct), "HH:mm:ss")
            Dim TimeNow As String = FechaFormatedYMD(Today.Date) & " " & Now.ToString("HH:mm:ss")
            Dim ConfigTime As DateTime = FinalTimeexp
            Dim Timenownew As DateTime = TimeNow
            ' The comparison is strict, so a token expiring in the current second already counts
            ' as expired.
            If Timenownew < ConfigTime Then
                Return True

            Else
                Return False

            End If
        Catch ex As Exception
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Logs in unconditionally and replaces the token in memory and on disk. The two parsers call
    ''' it after a 401. Its reply handling is the same positional parsing as in ObtenerTokenValid.
    ''' </summary>
    Private Function RenewTokenValid() As Boolean

        ' Credentials may still be empty if nothing has loaded the configuration yet.
        If NuserTfhkaLocal = "" Then
            AbrirConfLocal()

        End If
        Dim ConvertedInJson As New System.Text.StringBuilder
        ConvertedInJson.Clear()

        ConvertedInJson.Append("{""usuario"":""" & NuserTfhkaLocal & """,""clave"":""" & NpassTfhkaLocal & """" &
                               "}")
        Dim LinkBase As String = UrlLink & "" & "Autenticacion"

        Dim ResultDdataTfhka As String = "null"
        ' An empty bearer value means no Authorization header; see PostComProcesar.
        ResultDdataTfhka = PostComProcesar(LinkBase, ConvertedInJson.ToString, "")
        Dim sidenide2 As String() = Split(ResultDdataTfhka & "|", "|")
        Dim SiValidTokenTfhka As Boolean = False
        'ATENDER LA RESPUESTA
        ' 201|<JSON RESPUESTA EXITOSA)
        If sidenide2(0) = "201" Then
            ' The login reply is parsed by position, not as JSON. Braces are removed, the text is
            ' split on commas, and three padding commas keep indexes 0 to 3 present. For
            ' {"codigo":200,"mensaje":"ok","token":"abc","expiracion":"<date>T<time>"} the fields
            ' arrive as codigo, mensaje, token and expiracion, so the reply must keep that order
            ' and keep commas out of the values.
            Dim conjsondeco As String = Replace(Replace(sidenide2(1) & StrDup(3, ","), "{", ""), "}", "")
            Dim deconfin() As String = Split(conjsondeco, ",")
            Dim resultreade As String = Replace(DevStrSecond(deconfin(0), 1), """", "")
            If resultreade = "200" Then
                'OK
                Dim strstregularde As String = Replace(DevStrSecond(deconfin(1), 1), """", "")
                TfhTokenMain = Replace(DevStrSecond(deconfin(2), 1), """", "")
                ' The expiry is not cut at colons, because its time has them. Instead the quotes
                ' are stripped and the expiracion: prefix removed, leaving <date>T<hh:mm:ss>.
                DateExpireToken = Replace(Replace(deconfin(3), """", ""), "expiracion:", "")

                ' Storing the token lets a later program start reuse it through Open_TokenLokal.
                Save_TokenLokal(TfhTokenMain, DateExpireToken)
                SiValidTokenTfhka = True

            End If

        End If

        Return SiValidTokenTfhka

    End Function

    ''' <summary>
    ''' Issues a withholding voucher through Emision. IdtipoRetencion 1 selects document type 06 and
    ''' the first grid layout; any other value selects 05 and the second layout. Obji must be the
    ''' DataGridView holding one row per affected document, and each row becomes one
    ''' DetallesRetencion line.
    ''' </summary>
    Friend Function ProcesarRetencion(ByVal IdtipoRetencion As Byte, ByVal TotalMontoGlobalDoc As Double, ByVal TotalExentoDoc As Double, ByVal TotalPercibidoDoc As Double,
                                  ByVal TotalBaseImpoDoc As Double, ByVal TotalTaxDoc As Double, ByVal TotalTaxRetenidoDoc As Double,
                                  ByVal Cii As String, ByVal nameProveedor As String, ByVal Ndireccione As String,
                                  ByVal Ntelef As String, ByVal Nemail As String, ByVal NroComprobanteReten As String,
                                  ByVal FechaEmite As String, ByVal FechaComprobante As String,
                                  ByVal MesFiscal As String, ByVal AnnioFiscal As String,
                                  ByVal NtasaCambio As Double, ByVal Obji As Object) As String

        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        ' The identification type is the first character of Cii, with a digit becoming V. The
        ' number sent is Cii without that leading letter, so J123 gives type J and number 123.
        Dim TipoCedulaCustomerStr As String = GetTipoCedulaCustomer(Cii)
        Dim NjustCedula As String = Cii
        If NjustCedula <> "" AndAlso IsNumeric(NjustCedula.Substring(0, 1)) = False Then
            NjustCedula = NjustCedula.Substring(1, NjustCedula.Length - 1)

        End If

        ' Without a caller e-mail, the fallback address is used and Notificar is sent as No.
        Dim SiSERÁ_ENVIADO_ELCORREO As String = "Si"
        If Nemail = "" Then
            SiSERÁ_ENVIADO_ELCORREO = "No"
            Nemail = EmailAlternativo

        End If
        ' Format letter t gives only the first character of the culture's AM/PM designator, and m
        ' is appended to it. Under an English culture, 03:15:20 P becomes 03:15:20 Pm.
        Dim HoreFactur As String = Format(TimeOfDay, "hh:mm:ss t") & "m"
        Dim AnulacionFct As String = "false"

        Dim TypeSALE_String As String = "Interna"
        Dim MOnedaFctSTRing As String = "BSD"
        ' Dashes are removed from the voucher number, so 12-345 becomes 12345, and the result is
        ' sent as NumeroDocumento.
        Dim NRetencionNN As String = NroComprobanteReten.Replace("-", "")
        Dim LocalAnsewer As String = "199|Error no Identificado"
        Dim ConvertedInJson As New System.Text.StringBuilder


        Dim TipoReteN = "05"
        If IdtipoRetencion = 1 Then
            TipoReteN = "06"
        End If
        ' Serie is sent empty for withholding vouchers; LaserieBase carries the dash-free voucher
        ' number into NumeroDocumento instead.
        Dim SerieFactNull As String = ""
        Dim LaserieBase As String = NRetencionNN
        ''##|Header del Json
        Dim strsetFct As New System.Text.StringBuilder
        strsetFct.Length = 0
        ''##|Serie de la Nota de Credito->Serie de Factura
        strsetFct.Append("""IdentificacionDocumento"": {""TipoDocumento"":""" & TipoReteN & """,""NumeroDocumento"":""" & LaserieBase &
                         """,""TipoProveedor"":""" & """,""TipoTransaccion"":""01""" &
                         ",""NumeroPlanillaImportacion"":null" &
                         ",""numeroExpedienteImportacion"":null" &
                         ",""SerieFacturaAfectada"":null" &
                         ",""NumeroFacturaAfectada"":null" &
                         ",""FechaFacturaAfectada"":null" &
                         ",""MontoFacturaAfectada"":null" &
                         ",""ComentarioFacturaAfectada"":null" &
                         ",""RegimenEspTributacion"":null" &
                         ",""FechaEmision"":""" & FechaEmite & """" &
                         ",""FechaVencimiento"":null" &
                         ",""HoraEmision"":""" & HoreFactur & """" &
                         ",""Anulado"":" & AnulacionFct &
                         ",""TipoDePago"":""Inmediato""" &
                         ",""Serie"":""" & SerieFactNull & """" &
                         ",""Sucursal"":""" & NroSucursal & """" &
                         ",""TipoDeVenta"":""" & TypeSALE_String & """" &
                         ",""Moneda"":""" & MOnedaFctSTRing & """" &
                         ",""TransaccionId"":""null""" &
                         ",""UrlPdf"":null},")

        'Vendedor
        Dim VendedorStr As New System.Text.StringBuilder
        VendedorStr.Append("""Vendedor"": null,")

        'COmprador
        Dim CompradorStr As New System.Text.StringBuilder
        CompradorStr.Append("""Comprador"": null,")

        'SujetoRetenido
        Nemail = Nemail.Replace(";", ",")
        ' Semicolons and commas both separate addresses, and each piece is quoted, so a;b becomes
        ' "a","b". An empty string still yields one element, which is sent as [""].
        Dim diveEm() As String = Split(Nemail, ",")
        Dim litemailsSustu As String = ""
        Dim sdkm As String = ""
        If diveEm.Length > 0 Then
            For inte = 0 To diveEm.Length - 1
                If inte > 0 Then
                    sdkm = ","
                End If
                litemailsSustu &= sdkm & """" & diveEm(inte) & """"

            Next
        End If

        Dim SujetoRetenidoStr As New System.Text.StringBuilder
        ' Pais is fixed to VE, and Telefono and Ubigeo are sent as null.
        SujetoRetenidoStr.Append("""SujetoRetenido"": {""TipoPerceptor"":null,""TipoIdentificacion"":""" & TipoCedulaCustomerStr &
                                 """,""NumeroIdentificacion"":""" & NjustCedula &
                                 """,""RazonSocial"":""" & nameProveedor &
                                 """,""Direccion"":""" & Ndireccione &
                                 """,""Ubigeo"":null" &
                                 ",""Pais"":""" & "VE" &
                                 """,""Notificar"":""" & SiSERÁ_ENVIADO_ELCORREO &
                                 """,""Telefono"":null" &
                                 ",""correo"":[" & litemailsSustu &
                                 "],""OtrosEnvios"": null},")
        'Tercero
        SujetoRetenidoStr.Append("""Tercero"": null,")

        Dim deplygm As New System.Text.StringBuilder
        deplygm.Clear()
        If IdtipoRetencion = 1 Then
            deplygm.Append("""Totales"":null,")

        Else
            deplygm.Append("""Totales"":null,")

        End If

        Dim deRetencionStr As New System.Text.StringBuilder
        deRetencionStr.Clear()
        If IdtipoRetencion = 1 Then
            ' Type 1 totals take TotalBaseImponible from TotalBaseImpoDoc and TotalISRL from
            ' TotalTaxRetenidoDoc. Concatenating Nothing gives an empty string, so TotalIGTF is
            ' sent as "" rather than null.
            deRetencionStr.Append("""TotalesRetencion"":" & "{""TotalBaseImponible"":""" & PrepararMontosDBLparaDB(My_Formati(TotalBaseImpoDoc, decTot, 0)) &
                                 """,""NumeroCompRetencion"":" & """" & "1" &
                                 """,""FechaEmisionCR"":""" & FechaEmite &
                                 """,""TotalIVA"":null" &
                                 ",""TotalRetenido"":null" &
                                 ",""TotalISRL"":""" & PrepararMontosDBLparaDB(My_Formati(TotalTaxRetenidoDoc, decTot, 0)) &
                                 """,""TotalIGTF"":""" & Nothing &
                                """,""TipoComprobante"":""" & "2" & """}")
        Else
            ' Other types send zero for the base, IVA and retained totals; the amounts travel only
            ' in the per-line details.
            deRetencionStr.Append("""TotalesRetencion"":" & "{""TotalBaseImponible"":""" & PrepararMontosDBLparaDB(My_Formati(0, decTot, 0)) &
                                 """,""NumeroCompRetencion"":" & """" & "1" &
                            """,""FechaEmisionCR"":""" & FechaEmite &
                                 """,""TotalIVA"":""" & PrepararMontosDBLparaDB(My_Formati(0, decTot, 0)) &
                                 """,""TotalRetenido"":""" & PrepararMontosDBLparaDB(My_Formati(0, decTot, 0)) &
                                 """,""TotalISRL"":""" & Nothing &
                                 """,""TotalIGTF"":""" & Nothing &
                                """,""TipoComprobante"":""null""}")
        End If


        Dim DetallesItemsFct As New System.Text.StringBuilder
        ' detallesItems is null for withholding vouchers; the lines go into DetallesRetencion
        ' instead.
        DetallesItemsFct.Length = 0
        DetallesItemsFct.Append("""detallesItems"": null,")

        Dim tipodocuemntnota As String = "01"
        Dim DetallesRetencioSwStrn As New System.Text.StringBuilder
        ''NForm LINEA FCT
        DetallesRetencioSwStrn.Append("""DetallesRetencion"":[")
        ' The Object parameter is converted to DataGridView. Any other type throws
        ' InvalidCastException, which is not caught in this method.
        Dim dgj As DataGridView = Obji

        ' SerieDocumento is sent empty on every line through olddocr.
        Dim olddocr As String = ""
        ' Rows are read by column index, so the grid's column layout is part of this method's
        ' contract. A comma comes before every line except the first.
        For InT As Integer = 0 To dgj.Rows.Count - 1
            If InT > 0 Then

                DetallesRetencioSwStrn.Append(",")

            End If
            ' Type 1 reads columns 3 date, 4 number, 5 control number, 6 concept code, 8 base, 9
            ' rate, 10 retained, 24 total and 25 sustraendo. Column 9 is sent as both Porcentaje
            ' and PorcentajeRetencion, and Percibido is always 0 in this branch.
            If IdtipoRetencion = 1 Then
                Dim TOTALMontoGlobalfct As Double = dgj.Item(24, InT).Value
                Dim TotalMontoPercibe As Double = 0
                Dim TotalMontoRetenido As Double = 0

                Dim Nbaseimpo As Double = dgj.Item(8, InT).Value
                Dim Nsustraendo As Double = dgj.Item(25, InT).Value
                Dim NMontoIVA As Double = 0
                Dim Percibido As Double = 0
                Dim PorcentTasa As Double = dgj.Item(9, InT).Value
                Dim Retenido As Double = dgj.Item(10, InT).Value

                DetallesRetencioSwStrn.Append("{""NumeroLinea"":""" & InT + 1 &
                                              """,""FechaDocumento"":""" & dgj.Item(3, InT).Value &
                                              """,""SerieDocumento"":""" & olddocr &
                                               """,""TipoDocumento"":""" & tipodocuemntnota &
                                                """,""NumeroDocumento"":""" & dgj.Item(4, InT).Value &
                                                """,""NumeroControl"":""" & dgj.Item(5, InT).Value &
                                                """,""TipoTransaccion"":""" & "" &
                                                """,""MontoTotal"":""" & PrepararMontosDBLparaDB(TOTALMontoGlobalfct) &
                                                """,""MontoExento"":""" & "" &
                                                """,""BaseImponible"":""" & PrepararMontosDBLparaDB(Nbaseimpo) &
                                               """,""Porcentaje"":""" & PrepararMontosDBLparaDB(PorcentTasa) &
                                               """,""PorcentajeRetencion"":""" & PrepararMontosDBLparaDB(PorcentTasa) &
                                               """,""Sustraendo"":""" & PrepararMontosDBLparaDB(Nsustraendo) &
                                                 """,""MontoIVA"":""" & "" &
                                                """,""Retenido"":""" & PrepararMontosDBLparaDB(Retenido) &
                                            """,""Percibido"":""" & PrepararMontosDBLparaDB(TotalMontoRetenido) &
                            """,""CodigoConcepto"":""" & dgj.Item(6, InT).Value &
                           """,""Moneda"":""" & MOnedaFctSTRing &
                          """,""InfoAdicionalItem""" & ": []" &
                            "}")

            Else
                ' Other types read columns 2, 6 and 7 for date, number and control number, and
                ' then columns 9 to 15. The JSON keys take them as written: MontoTotal from 9,
                ' MontoExento from 10, BaseImponible from 11, MontoIVA from 13, Porcentaje from 14
                ' and Retenido from 15.
                Dim Retenido As Double = dgj.Item(9, InT).Value
                Dim Percibido As Double = dgj.Item(10, InT).Value
                Dim Sustraendo As Double = 0
                Dim NBaseimpo As Double = dgj.Item(11, InT).Value
                Dim MontoIVA As Double = 0
                Dim TotalMontoGlobalfct As Double = dgj.Item(12, InT).Value
                Dim PorcentTasa As Double = dgj.Item(13, InT).Value
                Dim CodigoConcepto As Double = dgj.Item(14, InT).Value
                Dim TotalValorRetenido As Double = dgj.Item(15, InT).Value
                Dim CodigoImpuesto As String = ""
                Dim TipoTransaccion As String = ""
                Dim Subtipodocumento As String = ""

                DetallesRetencioSwStrn.Append("{""NumeroLinea"":""" & InT + 1 &
                                              """,""FechaDocumento"":""" & dgj.Item(2, InT).Value &
                                              """,""SerieDocumento"":""" & olddocr &
                                               """,""TipoDocumento"":""" & tipodocuemntnota &
                                                """,""NumeroDocumento"":""" & dgj.Item(6, InT).Value &
                                                """,""NumeroControl"":""" & dgj.Item(7, InT).Value &
                                                """,""TipoTransaccion"":""" & "" &
                                                """,""MontoTotal"":""" & PrepararMontosDBLparaDB(Retenido) &
                                                """,""MontoExento"":""" & PrepararMontosDBLparaDB(Percibido) &
                                                """,""BaseImponible"":""" & PrepararMontosDBLparaDB(NBaseimpo) &
                                               """,""Porcentaje"":""" & PrepararMontosDBLparaDB(CodigoConcepto) &
                                               """,""PorcentajeRetencion"":""" & PrepararMontosDBLparaDB(CodigoConcepto) &
                                               """,""Sustraendo"":""" & 0 &
                                                 """,""MontoIVA"":""" & PrepararMontosDBLparaDB(PorcentTasa) &
                                                """,""Retenido"":""" & PrepararMontosDBLparaDB(TotalValorRetenido) &
                                            """,""Percibido"":""" & PrepararMontosDBLparaDB(Sustraendo) &
                            """,""CodigoConcepto"":""" & "" &
                           """,""Moneda"":""" & MOnedaFctSTRing &
                          """,""InfoAdicionalItem""" & ": []" &
                            "}")

            End If

        Next
        ' Closes the lines array and adds the comma that comes before the fixed trailing fields.
        DetallesRetencioSwStrn.Append("],")

        ''##|Total Factur
        Dim TranslagFinal As New StringBuilder
        TranslagFinal.Append(strsetFct.ToString)
        TranslagFinal.Append(VendedorStr.ToString)
        TranslagFinal.Append(CompradorStr.ToString)
        TranslagFinal.Append(SujetoRetenidoStr.ToString)
        TranslagFinal.Append(deplygm.ToString)
        TranslagFinal.Append(deRetencionStr.ToString)

        'Final Enviado a Tfhka
        Dim Tralas As New StringBuilder
        ' These trailing fields close the document: several sections set to null, and EsLote and
        ' EsMinimo set to false.
        Tralas.Append("""Viajes"":null,")
        Tralas.Append("""InfoAdicional"":null,")
        Tralas.Append("""GuiaDespacho"":null,")
        Tralas.Append("""Transporte"":null,")
        Tralas.Append("""EsLote"":false,")
        Tralas.Append("""EsMinimo"":false")

        ConvertedInJson.Clear()
        ' Each header section above already ends with a comma except TotalesRetencion, which
        ' closes the Encabezado object, so the order of the appends matters.
        ConvertedInJson.Append("{""DocumentoElectronico"": {""Encabezado"": {" & TranslagFinal.ToString & "}," _
                               & DetallesItemsFct.ToString & DetallesRetencioSwStrn.ToString & Tralas.ToString)

        ConvertedInJson.Append("}}")


        'Procesar Factura API

        Dim LinkBase As String = UrlLink & "" & "Emision"

        ' Reply handling matches the invoice methods: 201|<LocalAnswer> on success and
        ' 199|<LocalAnswer> otherwise.
        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)

        If AdministraResultadoTfhka(ResultDdataTfhka) Then
            ' 201|<JSON RESPUESTA EXITOSA)
            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer

        End If


        Return LocalAnsewer

    End Function
    ''' <summary>
    ''' Makes sure a token is available, trying memory first and then the token file, and keeps it
    ''' while its expiry is in the future. Otherwise it logs in with the configured credentials and
    ''' stores the new token in memory and on disk. The configuration is loaded whenever the user
    ''' name is empty, even when the stored token turns out valid, so UrlLink is ready for the calls
    ''' that follow.
    ''' </summary>
    Private Function ObtenerTokenValid() As Boolean

        If TfhTokenMain = "" Then
            ' The file copy lets a token survive a program restart.
            Open_TokenLokal()

        End If
        Dim SiValidTokenTfhka As Boolean = False
        If TfhTokenMain <> "" Then
            ' An empty or unreadable expiry counts as expired and forces a new login.
            If ValidodoXfecha(DateExpireToken) Then
                SiValidTokenTfhka = True
            Else
                SiValidTokenTfhka = False
            End If

        End If
        If NuserTfhkaLocal = "" Then
            AbrirConfLocal()

        End If
        If SiValidTokenTfhka Then
            Return True

        End If
        Dim ConvertedInJson As New System.Text.StringBuilder
        ConvertedInJson.Clear()
        ' Same login body as RenewTokenValid, with the credentials inserted as they are.
        ConvertedInJson.Append("{""usuario"":""" & NuserTfhkaLocal & """,""clave"":""" & NpassTfhkaLocal & """}")
        Dim LinkBase As String = UrlLink & "" & "Autenticacion"

        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "")
        Dim sidescompone As String() = Split(ResultDdataTfhka & "|", "|")
        Dim SiValidTokenTfhka2 As Boolean = False
        ' 201|<JSON RESPUESTA EXITOSA)
        If sidescompone(0) = "201" Then

            ' Same positional parse as RenewTokenValid: braces removed, commas split, and three
            ' padding commas so that indexes 0 to 3 exist. Field 0 must decode to 200.
            Dim conjsondeco As String = Replace(Replace(sidescompone(1) & StrDup(3, ","), "{", ""), "}", "")
            Dim deconfin() As String = Split(conjsondeco, ",")
            Dim resultreade As String = Replace(DevStrSecond(deconfin(0), 1), """", "")
            ' Any other codigo, or a transport failure, leaves the old token and expiry in place
            ' and returns False.
            If resultreade = "200" Then
                'OK
                Dim strstregularde As String = Replace(DevStrSecond(deconfin(1), 1), """", "")

                TfhTokenMain = Replace(DevStrSecond(deconfin(2), 1), """", "")
                DateExpireToken = Replace(Replace(deconfin(3), """", ""), "expiracion:", "")

                Save_TokenLokal(TfhTokenMain, DateExpireToken)
                SiValidTokenTfhka2 = True

            End If

        End If
        Return SiValidTokenTfhka2


    End Function


    ''' <summary>
    ''' Writes the token file under RutaLocal as one line, N|token|expiry, which Open_TokenLokal
    ''' reads back by pipe position.
    ''' </summary>
    Private Function Save_TokenLokal(ByVal toprint As String, ByVal Ndatel As String) As Boolean
        Dim fileString As String

        fileString = RutaLocal.ToString & EmpFolder & "Servicios\" & "LocltokfTfhkadVerij.dll"
        Try
            FileOpen(1, fileString, OpenMode.Output)
            ' The leading N fills position 0, so the token sits at position 1 and the expiry at
            ' position 2.
            PrintLine(1, "N|" & toprint & "|" & Ndatel)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the token file and sets the token and expiry from pipe positions 1 and 2. Returns
    ''' False when the file is missing or cannot be read.
    ''' </summary>
    Private Function Open_TokenLokal() As Boolean
        Dim SiValidORSaved As Boolean = False
        Dim fileString As String

        fileString = RutaLocal.ToString & EmpFolder & "Servicios\" & "LocltokfTfhkadVerij.dll"
        If My.Computer.FileSystem.FileExists(fileString) = False Then
            Return False
        End If

        Try
            Dim reader As New IO.StreamReader(fileString, System.Text.Encoding.UTF8)
            Dim b As String = ""
            Dim localfull As String = ""

            Do
                ' All lines are joined, so a token file that wraps onto several lines still
                ' becomes one N|token|expiry string.
                b = reader.ReadLine()
                If b IsNot Nothing Then
                    localfull += b
                End If
            Loop While b IsNot Nothing
            'falta darle formato a la entrada del archivo, por eso se le duplicó a |
            reader.Close()
            reader.Dispose()
            ' Two padding pipes keep indexes 1 and 2 valid for a short file. An empty file yields
            ' an empty token, which ObtenerTokenValid treats as no token.
            Dim Ndivid As String() = Split(localfull & StrDup(2, "|"), "|")


            TfhTokenMain = Ndivid(1)
            DateExpireToken = Ndivid(2)

            Return True
        Catch ex As Exception
            'El token es 000000000 -//- Fecha de caducidad al 31/12/1910 12:00:00 AM

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Queries ConsultaNumeraciones with empty filters and shows the first range returned. The
    ''' reply is decoded into Respuesta with JavaScriptSerializer. This method has no Try, so a
    ''' decoding error, or a reply with no numeraciones entries, raises to the caller.
    ''' </summary>
    Private Function ObtenerCorrelativos() As Boolean

        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        Dim ConvertedInJson As New System.Text.StringBuilder
        'fecha de Creacion: 
        ConvertedInJson.Clear()
        ' The literal produces {"serie":"","prefix":"","tipoDocumento":""}.
        ConvertedInJson.Append("{""serie"":""""" & "," _
                               & """prefix"":""""" & "," _
                               & """tipoDocumento"":""""" &
                               "}")
        Dim LinkBase As String = UrlLink & "" & "ConsultaNumeraciones"

        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        Dim sidescompone As String() = Split(ResultDdataTfhka & "|", "|")
        Dim SiValidTokenTfhka As Boolean = False
        ' 201|<JSON RESPUESTA EXITOSA)
        If sidescompone(0) = "201" Then
            Dim JsSeriallix As New JavaScriptSerializer
            Dim LoccalDecodeResult As Respuesta = JsSeriallix.Deserialize(Of Respuesta)(sidescompone(1))

            ' codigo is compared as a number here. Any other value returns False without a message
            ' box.
            If LoccalDecodeResult.codigo = 200 Then
                MsgBox("Serie: " & LoccalDecodeResult.numeraciones(0).serie & vbNewLine & "Desde: " & LoccalDecodeResult.numeraciones(0).desde &
                       " Hasta: " & LoccalDecodeResult.numeraciones(0).hasta & vbNewLine &
                       "Correlativo: " & LoccalDecodeResult.numeraciones(0).correlativo &
                       vbNewLine & "Estado: " & LoccalDecodeResult.numeraciones(0).estado &
                       vbNewLine & "Tipo Documento: " & LoccalDecodeResult.numeraciones(0).tipoDocumento &
                       vbNewLine & "Titulo: " & LoccalDecodeResult.numeraciones(0).titulo, MsgBoxStyle.Information, LoccalDecodeResult.mensaje)
                SiValidTokenTfhka = True


            End If

        End If
        Return SiValidTokenTfhka

    End Function

    ''' <summary>
    ''' Attaches withholding totals to an already issued document through AplicarRetencion. Idtipoc
    ''' 1 to 4 become 02 to 05, and anything else becomes 01, so the initial 02 is always replaced.
    ''' The amounts go through PrepararMontosDBLparaDB and are sent as strings inside
    ''' totalRetencion.
    ''' </summary>
    Friend Function AplicarRetencionaDocumentoExistente(ByVal Idtipoc As Int16, ByVal nSerie As String, ByVal NroDocumento As String, ByVal nroControl As String,
                                  ByVal nbaseimpo As Double, ByVal nrocomprobanteReten As String,
                                  ByVal fechamisioncompro As String, ByVal TotalTax As Double, ByVal TotalRetenido As Double,
                                  ByVal TotalIslr As Double, ByVal TotalIGTF As Double, TipoComprobatente As String) As String

        ''##Verify Token
        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        Dim TipocUstomerString = "02"
        If Idtipoc = 1 Then
            TipocUstomerString = "02"

        ElseIf Idtipoc = 2 Then
            TipocUstomerString = "03"
        ElseIf Idtipoc = 3 Then
            TipocUstomerString = "04"
        ElseIf Idtipoc = 4 Then
            TipocUstomerString = "05"
        Else
            TipocUstomerString = "01"

        End If
        Dim LocalAnsewer As String = "199|Error no Identificado"

        ''##|fecha de facturacion: dd-mm-yyyy
        ''##|Hora de facturacion: Hh:mm:ss

        Dim ConvertedInJson As New System.Text.StringBuilder
        ConvertedInJson.Clear()
        ConvertedInJson.Append("{""serie"":""" & nSerie & """,""tipoDocumento"":""" & TipocUstomerString & """," _
                               & """numeroDocumento"":""" & NroDocumento &
                               """,""numeroControl"":""" & nroControl &
                               """,""totalRetencion"": {""totalBaseImponible"":""" & PrepararMontosDBLparaDB(nbaseimpo) &
                               """,""numeroCompRetencion"":""" & nrocomprobanteReten &
                               """,""fechaEmisionCR"":""" & fechamisioncompro &
                               """,""totalIVA"":""" & PrepararMontosDBLparaDB(TotalTax) &
                               """,""totalRetenido"":""" & PrepararMontosDBLparaDB(TotalRetenido) &
                               """,""totalISRL"":""" & PrepararMontosDBLparaDB(TotalIslr) &
                               """,""totalIGTF"":""" & PrepararMontosDBLparaDB(TotalIGTF) &
                               """,""tipoComprobante"":""" & TipoComprobatente &
                               """}}")

        Dim LinkBase As String = UrlLink & "" & "AplicarRetencion"

        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        ' Reply handling is the emission parser's, so LocalAnswer takes its layouts.
        If AdministraResultadoTfhka(ResultDdataTfhka) Then

            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer
        End If


        Return LocalAnsewer

    End Function

    ''' <summary>
    ''' Reads a document's withholding data from the AplicarRetencion path using GET.
    ''' GetDeleteComProcesar writes no body for GET, so the JSON built below never reaches the
    ''' service; only the address is sent.
    ''' </summary>
    Friend Function GetRetencionINDocumentoCompra(ByVal Idtipoc As Int16, ByVal nSerie As String, ByVal NroDocumento As String, ByVal nroControl As String) As String
        ''##Verify Token
        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        Dim TipocUstomerString = "02"
        If Idtipoc = 1 Then
            TipocUstomerString = "02"

        ElseIf Idtipoc = 2 Then
            TipocUstomerString = "03"
        ElseIf Idtipoc = 3 Then
            TipocUstomerString = "04"
        ElseIf Idtipoc = 4 Then
            TipocUstomerString = "05"
        Else
            TipocUstomerString = "01"

        End If
        Dim LocalAnsewer As String = "199|Error no Identificado"

        ''##|fecha de facturacion: dd-mm-yyyy
        ''##|Hora de facturacion: Hh:mm:ss

        Dim ConvertedInJson As New System.Text.StringBuilder
        ConvertedInJson.Clear()
        ConvertedInJson.Append("{""serie"":""" & nSerie & """,""tipoDocumento"":""" & TipocUstomerString & """," _
                               & """numeroDocumento"":""" & NroDocumento &
                               """,""numeroControl"":""" & nroControl &
                               """}")

        Dim LinkBase As String = UrlLink & "" & "AplicarRetencion"

        ' When GetDeleteComProcesar fails it returns the text False, which has no 201 marker, and
        ' parsing it ends in False.
        Dim ResultDdataTfhka As String = GetDeleteComProcesar("GET", LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        If AdministraResultadoTfhka(ResultDdataTfhka) Then

            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer
        End If


        Return LocalAnsewer

    End Function
    ''' <summary>
    ''' Removes a document's withholding data by sending DELETE, with the JSON body, to
    ''' AplicarRetencion. The type mapping and reply handling match GetRetencionINDocumentoCompra.
    ''' </summary>
    Friend Function DeleteRetencionINDocumentoCompra(ByVal Idtipoc As Int16, ByVal nSerie As String, ByVal NroDocumento As String, ByVal nroControl As String) As String
        ''##Verify Token
        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If

        Dim TipocUstomerString = "02"
        If Idtipoc = 1 Then
            TipocUstomerString = "02"

        ElseIf Idtipoc = 2 Then
            TipocUstomerString = "03"
        ElseIf Idtipoc = 3 Then
            TipocUstomerString = "04"
        ElseIf Idtipoc = 4 Then
            TipocUstomerString = "05"
        Else
            TipocUstomerString = "01"

        End If
        Dim LocalAnsewer As String = "199|Error no Identificado"

        ''##|fecha de facturacion: dd-mm-yyyy
        ''##|Hora de facturacion: Hh:mm:ss

        Dim ConvertedInJson As New System.Text.StringBuilder
        ConvertedInJson.Clear()
        ConvertedInJson.Append("{""serie"":""" & nSerie & """,""tipoDocumento"":""" & TipocUstomerString & """," _
                               & """numeroDocumento"":""" & NroDocumento &
                               """,""numeroControl"":""" & nroControl &
                               """}")

        Dim LinkBase As String = UrlLink & "" & "AplicarRetencion"

        Dim ResultDdataTfhka As String = GetDeleteComProcesar("DELETE", LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        If AdministraResultadoTfhka(ResultDdataTfhka) Then

            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer
        End If


        Return LocalAnsewer

    End Function



    ''' <summary>
    ''' Builds a complete electronic document and posts it to Emision. It reserves the next number
    ''' from the local counter that Idtipoc selects, builds item lines from the grid in Obji, and
    ''' then builds the header, seller, buyer, totals, payment forms, tax subtotals, optional
    ''' withholding totals, other-currency totals and additional information. On any non-success
    ''' reply, the reserved number is given back at the end.
    ''' </summary>
    Friend Function ProcesaInvoice(ByVal Idtipoc As Int16, ByVal Nrft As String,
                                   ByVal NrofctAfectada As String, ByVal det_Pago As String,
                                   ByVal Nserie As String, ByVal Obji As Object,
                                    ByVal MontoTotalPropio As Double,
                                   ByVal MontoTotalThirds As Double,
                                   ByVal Nsubtotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                                  ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                  ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String,
                                  ByVal Ndireccione As String, ByVal Ntelefcliente As String, ByVal Nemail As String,
                                   ByVal clintiTerceros As String, ByVal ciiTerceros As String, ByVal FechaEmite As String,
                                    ByVal FechaVence As String, ByVal NPedido As String, ByVal Nvendedor As String,
                                    ByVal Transporte As String, ByVal CajasBul As String,
                                    ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
                                    ByVal MensajeNuevo As String, ByVal PedNum As Integer,
                                    ByVal BasesImpo() As Double, ByVal TaxAmount() As Double,
                                    ByVal BasesImpoThrids() As Double, ByVal TaxAmountThirds() As Double,
                                    ByVal NmontoIGTF As Double, ByVal NmonedaFCT As String, ByVal NtasaCambio As Double,
                                    ByVal Fechaafect As String, ByVal ELmotivo As String, ByVal MontoFCtAfect As Double,
                                    ByVal Reteniva As Double, ByVal RetenIslr As Double) As String
        ' The token guard runs before the reprint check, so even a rejected reprint can trigger a
        ' login.
        If TfhTokenMain = "" Then
            ObtenerTokenValid()
        End If
        ''##Verify Token
        If Nrft <> "0" Then
            Return "199|Reimpresión No valida para este documento"
        End If
        ' This text is returned as it is, without a 199| prefix, when a counter cannot be
        ' reserved.
        Dim ErrorStrMake As String = "Error de proceso de facturaçión al recuperar el numero de Documento"

        Dim TipoCedulaCustomerStr As String = GetTipoCedulaCustomer(cii)
        Dim NjustCedula As String = cii
        If NjustCedula <> "" AndAlso IsNumeric(NjustCedula.Substring(0, 1)) = False Then
            NjustCedula = NjustCedula.Substring(1, NjustCedula.Length - 1)

        End If
        Dim Nrfiscal As String = ""
        Dim NrCtrl As String = ""
        Dim SiSERÁ_ENVIADO_ELCORREO As String = "Si"
        If Nemail = "" Then
            SiSERÁ_ENVIADO_ELCORREO = "No"
            Nemail = EmailAlternativo

        End If
        Dim localfct As Double = 0
        Dim HoreFactur As String = Format(TimeOfDay, "hh:mm:ss t") & "m"
        Dim AnulacionFct As String = "false"

        Dim TypeSALE_String As String = "Interna"
        Dim MOnedaFctSTRing As String = "VEF"
        ' The currency is the first three characters of NmonedaFCT unless NmonedaFCT equals
        ' Mone.ToString, in which case VEF is kept. An empty NmonedaFCT also ends up as VEF.
        If NmonedaFCT <> Mone.ToString Then
            MOnedaFCtstring = Left(NmonedaFCT, 3)
        End If

        If MOnedaFCtstring = "" Then
            MOnedaFCtstring = "VEF"
        End If
        Dim LaserieBase As String = Nserie
        Dim SerieFactNull As String = ""
        Dim TipoFact As String = "01"
        ' Idtipoc picks both the two-digit type and the counter: 1 gives 02 with counter b, 2
        ' gives 03 with c, 3 gives 04 with d, and 4 gives 05 with no counter. Anything else gives
        ' 01 with counter a.
        If Idtipoc = 1 Then
            TipoFact = "02"
            If Nrft = "0" Then
                NCreditoGeneral = AumentarNumbers("b"c)
                ' Only types 1 and 2 send the series as serieFacturaAfectada; the other types
                ' leave that field empty.
                SerieFactNull = Nserie
                NrCtrl = NrofctAfectada
                ' A zero from the counter means no number was reserved. The method returns before
                ' any JSON is built, so there is nothing to give back.
                If NCreditoGeneral = 0 Then
                    Return ErrorStrMake


                End If
            Else
                NCreditoGeneral = Nrft

            End If
            Nrfiscal = NCreditoGeneral

        ElseIf Idtipoc = 2 Then
            TipoFact = "03"
            If Nrft = "0" Then
                NDebitogeneral = AumentarNumbers("c"c)
                SerieFactNull = Nserie
                NrCtrl = NrofctAfectada

                If NDebitogeneral = 0 Then
                    Return ErrorStrMake
                End If
            Else
                NDebitogeneral = Nrft

            End If
            Nrfiscal = NDebitogeneral

        ElseIf Idtipoc = 3 Then
            TipoFact = "04"
            If Nrft = "0" Then
                NGuiaDespacho = AumentarNumbers("d"c)
                If NGuiaDespacho = 0 Then
                    Return ErrorStrMake

                End If

            Else
                NGuiaDespacho = Nrft

            End If

            Nrfiscal = NGuiaDespacho

        ElseIf Idtipoc = 4 Then
            TipoFact = "05"
            If Nrft = "0" Then

            Else

            End If

            ' Type 4 always sends numeroDocumento 1 and reserves nothing, which is why the
            ' rollback at the end skips it.
            Nrfiscal = 1

        Else
            TipoFact = "01"
            If Nrft = "0" Then
                NFacturaGeneral = AumentarNumbers("a"c)
                If NFacturaGeneral = "0" Then
                    Return ErrorStrMake

                End If

            Else
                NFacturaGeneral = Nrft


            End If

            Nrfiscal = NFacturaGeneral

        End If

        Dim LocalAnsewer As String = "199|Error no Identificado"
        Dim ConvertedInJson As New System.Text.StringBuilder
        ''##|fecha de facturacion: dd-mm-yyyy
        ''##|Hora de facturacion: Hh:mm:ss

        '########################
        'GenerarDetallesItems
        Dim DetallesItemsFct As New System.Text.StringBuilder
        DetallesItemsFct.Length = 0
        DetallesItemsFct.Append("""detallesItems"": [")


        Dim ProducItemInt As Boolean = False
        ' Obji must be a DataGridView. Item rows are read by column index: 0 quantity, 1 PLU code,
        ' 2 description, 3 unit price, 5 tax name, 6 unit code, 13 service flag, and 16 a
        ' percentage taken off the gross amount.
        Dim dgj As DataGridView = Obji
        ' The row count is sent as nroItems in the totals.
        Dim Num_rowFctO As Int32 = dgj.Rows.Count

        For InT As Integer = 0 To dgj.Rows.Count - 1


            '##|DireccionxItem
            '##|SerieDetail CodigoPLU
            '##|Indicador of
            '##|servicio=2
            '##|product=1
            Dim TypePeY As Byte = 1

            ' Column 13 equal to 1 sends indicadorBienoServicio 2; any other value, including an
            ' empty cell, sends 1.
            If Val(dgj.Item(13, InT).Value) = 1 Then
                TypePeY = 2

            Else

            End If

            '##|pvp igv included
            Dim IVaItem As Double = 0
            ' Column 16 is applied as a percent discount on the gross line amount. A non-numeric
            ' cell counts as 0.
            If IsNumeric(dgj.Item(16, InT).Value) Then
                IVaItem = dgj.Item(16, InT).Value
            End If


            Dim NCantidad As Double = My_Formati(dgj.Item(0, InT).Value, 3, 0) ''No lleva unidad de medida en el XML
            Dim pvpR As Double = My_Formati(dgj.Item(3, InT).Value, decTot, 0) 'PVP

            ' Example, leaving aside the formatting by My_Formati: quantity 2 at price 50 gives a
            ' gross of 100, column 16 at 10 takes 10 off, and 90 remains. localfct collects that
            ' 10 for the product-discount entry in the totals.
            Dim TotalbrutobeforeDiscount As Double = My_Formati(pvpR * NCantidad, decTot, 0)
            Dim TotalDiscountPercentb As Double = My_Formati((TotalbrutobeforeDiscount * IVaItem / 100), decTot, 0) ''##|Descuento:
            Dim TOTALNOBruto As Double = My_Formati(TotalbrutobeforeDiscount - TotalDiscountPercentb, decTot, 0)
            Dim NUempCode As String = dgj.Item(6, InT).Value

            'Descuento Monto
            'A2021 correcion IVA negativo en detalles de FCT.
            Dim MontoDescuento As Double = 0
            Dim MontoIGTF As Double = 0
            ' MontoDescuento and MontoIGTF are both zero here, so the net amount stays unchanged
            ' and TotalDescyIVaItemCTA equals the column 16 discount.
            TOTALNOBruto = My_Formati(TOTALNOBruto - (MontoDescuento + MontoIGTF), decTot, 0)

            ''Descuento Monto and Ivas_Total
            Dim TotalDescyIVaItemCTA As Double = 0

            TotalDescyIVaItemCTA = My_Formati((TotalDiscountPercentb - (MontoDescuento) + MontoIGTF), decTot, 0)

            localfct += TotalDiscountPercentb


            Dim CodigoImpuesstos As String = "E"

            ' The tax name in column 5 is compared with DevTaxNameSTR(0) to (5) in order, giving
            ' E, G, R, A, E and P; a name that matches none falls back to E. The first match wins,
            ' so a name found at two indexes takes the earlier code.
            If dgj.Item(5, InT).Value = DevTaxNameSTR(0) Then
                CodigoImpuesstos = "E"
            ElseIf dgj.Item(5, InT).Value = DevTaxNameSTR(1) Then
                CodigoImpuesstos = "G"
            ElseIf dgj.Item(5, InT).Value = DevTaxNameSTR(2) Then
                CodigoImpuesstos = "R"
            ElseIf dgj.Item(5, InT).Value = DevTaxNameSTR(3) Then
                CodigoImpuesstos = "A"
            ElseIf dgj.Item(5, InT).Value = DevTaxNameSTR(4) Then
                CodigoImpuesstos = "E"
            ElseIf dgj.Item(5, InT).Value = DevTaxNameSTR(5) Then
                CodigoImpuesstos = "P"
            Else
                CodigoImpuesstos = "E"
            End If

            'Nota importante Fct, iva Tax for Line is only return VEF (Accept value global fct.)
            Dim ivabaseImpo As Double = DevTaxNowValorDbl(dgj.Item(5, InT).Value)
            Dim TotalValueIVaItem As Double = 0

            ' Unit value after the discount; in the example, 90 / 2 = 45. A quantity of 0 divides
            ' Doubles, which gives Infinity or NaN instead of throwing.
            Dim UnityBasetada As Double = (TOTALNOBruto / NCantidad)
            ' IVA is computed on that unit value, not on the line total. At a rate of 16, 45 * 16
            ' / 100 = 7.2 is sent as valorIVA and 45 + 7.2 = 52.2 as valorTotalItem, while
            ' precioItem carries the line's 90.
            If ivabaseImpo > 0 Then
                TotalValueIVaItem = My_Formati(UnityBasetada * ivabaseImpo / 100, decTot, 0)
            End If
            Dim Observacionitem As String = ""
            ''##|Serie de la Nota de Credito->Serie de Factura
            If ProducItemInt Then
                DetallesItemsFct.Append(",")

            End If

            ' Monetary values pass through LTmonedaCH with NtasaCambio and NmonedaFCT before
            ' formatting. The quantity is the value My_Formati returned with argument 3.
            DetallesItemsFct.Append("{""numeroLinea"":""" & InT + 1 &
                                              """,""codigoCIIU"":""" &
                                                """,""codigoPLU"":""" & dgj.Item(1, InT).Value &
                                               """,""indicadorBienoServicio"":""" & TypePeY &
                                                """,""descripcion"":""" & dgj.Item(2, InT).Value &
                                                """,""cantidad"":""" & NCantidad &
                                                """,""unidadMedida"":""" & NUempCode &
                                                """,""precioUnitario"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, pvpR, NmonedaFCT), decTot, 0)) &
                                                """,""precioUnitarioDescuento"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, UnityBasetada, NmonedaFCT), decTot, 0)) &
                                                """,""montoBonificacion"":""" & "" &
                                                """,""descripcionBonificacion"":""" & "" &
                                               """,""descuentoMonto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Math.Abs(TotalDescyIVaItemCTA), NmonedaFCT), decTot, 0)) &
                                               """,""precioItem"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TOTALNOBruto, NmonedaFCT), decTot, 0)) &
                                                    """,""codigoImpuesto"":""" & CodigoImpuesstos &
                                                        """,""tasaIVA"":""" & PrepararMontosDBLparaDB(ivabaseImpo) &
                              """,""valorIVA"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TotalValueIVaItem, NmonedaFCT), decTot, 0)) &
                            """,""valorTotalItem"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, (TotalValueIVaItem + UnityBasetada), NmonedaFCT), decTot, 0)) &
                            """,""infoAdicionalItem"": [{""campo"":""" & "" & """,""valor"":""" & "" & """}],""listaItemOTI"": [{""tasaOTI"":""" & "" & """,""codigoOTI"":""" & "" & """,""valorOTI"":""" & "" & """}]" &
                            "}")

            ProducItemInt = True


        Next
        'Cerrar el cuerpo del Detalle
        DetallesItemsFct.Append("],")

        Dim strSetheaderT As New System.Text.StringBuilder
        strSetheaderT.Length = 0

        ' Header fields such as tipoProveedor and tipoTransaccion are sent as empty strings, not
        ' null. horaEmision uses the same one-letter designator plus m as ProcesarRetencion.
        strSetheaderT.Append("""identificacionDocumento"": {""tipoDocumento"":""" & TipoFact &
                         """,""numeroDocumento"":""" & Nrfiscal &
                         """,""tipoProveedor"":""" &
                         """,""tipoTransaccion"":""" &
                        """,""numeroPlanillaImportacion"":""" &
                        """,""numeroExpedienteImportacion"":""" &
                        """,""serieFacturaAfectada"":""" & SerieFactNull &
                        """,""numeroFacturaAfectada"":""" & NrofctAfectada &
                        """,""fechaFacturaAfectada"":""" & Fechaafect &
                        """,""montoFacturaAfectada"":""" & PrepararMontosDBLparaDB(MontoFCtAfect) &
                        """,""comentarioFacturaAfectada"":""" & ELmotivo &
                        """,""regimenEspTributacion"":""" &
                        """,""fechaEmision"":""" & FechaEmite &
                        """,""fechaVencimiento"":""" & FechaVence &
                         """,""horaEmision"":""" & HoreFactur &
                         """,""anulado"":" & AnulacionFct &
                         ",""tipoDePago"":""" & det_Pago &
                         """,""serie"":""" & LaserieBase &
                         """,""sucursal"":""" & NroSucursal &
                         """,""tipoDeVenta"":""" & TypeSALE_String &
                          """,""moneda"":""" & MOnedaFctSTRing &
                          """,""transaccionId"":" & "null" & "},")


        '###############################3###################
        'Customer Default.
        'Vendedor
        'Citas referencias.
        Dim VendedorStr As New System.Text.StringBuilder

        Dim CodigoVendedorFCTe As String = ""
        Dim NumeCajero As String = ""
        VendedorStr.Length = 0
        ' An empty seller name is sent as Empresa; codigo and numCajero are always sent empty.
        If Nvendedor = "" Then
            Nvendedor = "Empresa"
        End If
        VendedorStr.Append("""vendedor"": {""codigo"":""" & CodigoVendedorFCTe &
                                             """,""nombre"":""" & Nvendedor &
                         """,""numCajero"":""" & NumeCajero & """},")


        'Comprador
        Nemail = Nemail.Replace(";", ",")
        ' Same address splitting as ProcesarRetencion: semicolons and commas separate addresses,
        ' and each piece is quoted.
        Dim diveEm() As String = Split(Nemail, ",")
        Dim litemailFCT As String = ""
        Dim sdkm As String = ""
        If diveEm.Length > 0 Then
            For inte = 0 To diveEm.Length - 1
                If inte > 0 Then
                    sdkm = ","
                End If
                litemailFCT &= sdkm & """" & diveEm(inte) & """"

            Next
        End If

        Dim compradorFct As New StringBuilder
        compradorFct.Length = 0

        ' razonSocial is cut to 100 characters after semicolons become commas. direccion is cut to
        ' 255 characters with semicolons turned into commas and then every comma removed, so Calle
        ' 1; Local 2 becomes Calle 1 Local 2. The phone text goes into a single array element even
        ' if it holds several numbers.
        compradorFct.Append("""comprador"": {""tipoIdentificacion"":""" & TipoCedulaCustomerStr &
                                             """,""numeroIdentificacion"":""" & NjustCedula &
                                             """,""razonSocial"":""" & Left(clinti.Replace(";", ","), 100) &
                                             """,""direccion"":""" & Replace(Left(Ndireccione.Replace(";", ","), 255), ",", "") &
                                             """,""pais"":""" & "VE" &
                                             """,""notificar"":""" & SiSERÁ_ENVIADO_ELCORREO &
                                              """,""telefono"":[""" & Ntelefcliente.Replace(";", ",") &
                                             """],""correo"":[" & litemailFCT &
                                             "],""otrosEnvios"":[{""tipo"":""" &
                                             """,""destino"":""" &
                                             """}]" &
                                             "},")

        'Tercero
        Dim TerceroUsed As Boolean = False
        Dim terceroFCTstr As New StringBuilder
        terceroFCTstr.Length = 0

        If TerceroUsed Then
            terceroFCTstr.Append("""sujetoRetenido"": {""tipoIdentificacion"":""" & "" &
                                             """,""numeroIdentificacion"":""" & "" &
                                                 """,""razonSocial"":""" & clinti &
                                                 """,""direccion"":""" & Ndireccione &
                                             """,""pais"":""" & "VE" &
                                             """,""notificar"":""" &
                                                """,""telefono"": [""" & Ntelefcliente &
                                                """],""correo"": [""" & Nemail &
                                                """],""otrosEnvios"":[{""tipo"":""" &
                                             """,""destino"":""" &
                                             """}]" &
                                             "},")

        End If


        Dim TerceroFctStr2 As New StringBuilder
        TerceroFctStr2.Length = 0
        ' A tercero object with empty fields is added whenever MontoTotalThirds is positive.
        If MontoTotalThirds > 0 Then

            TerceroFctStr2.Append("""tercero"": {""tipoIdentificacion"":""" &
                                          """,""numeroIdentificacion"":""" &
                                                         """,""razonSocial"":""" &
                                                         """,""direccion"":""" &
                                                         """,""tipo"":""" &
                                       """,""correo"": [""""]},")

        End If


        'Total Factur
        'Forma de Pago
        Dim FormaPagoFct As New StringBuilder
        FormaPagoFct.Length = 0
        ' Prod_listados supplies the payment descriptions by index through
        ' DevCategoriaMedioPagoSTR.
        Dim CCategoryMP As New Prod_listados
        Dim ProducItemIntFormPAy As Boolean = False

        'Gereneral Formaceta
        If Cond_pago Then

            ' With Cond_pago set, the first payment entry covers the whole MontoTotalPropio with
            ' forma 99, and any entries from MontosPagados follow it.
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(0) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & 99 & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio, NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Pago1		Efectivo PEsos o Dolares
        'Tarjeta de credito
        If MontosPagados(0) > 0 Then
            ' MontosPagados is read at indexes 0 to 7, 9 and 10, so the array needs at least
            ' eleven elements. Each positive amount adds one entry with its own forma code: 0
            ' gives 08, 1 gives 05, 2 gives 06, 3 gives 03, 4 gives 09, 5 gives 07, 6, 7 and 9
            ' give 99, and 10 gives 11.
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(1) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "08" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(0), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Tarjeta de Debito
        If MontosPagados(1) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(2) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "05" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(1), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Cheque
        If MontosPagados(2) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(3) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "06" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(2), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Trans bancaria
        If MontosPagados(3) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(4) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "03" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(3), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Divisas
        If MontosPagados(4) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            ' Indexes 4 and 10 are the only entries sent in the currency from Monex1, with
            ' NtasaCambio as tipoCambio. The other entries are sent as VES with an empty
            ' tipoCambio.
            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(10) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "09" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(4), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & Left(Monex1.ToString(), 3) & """" &
                                       ",""tipoCambio"":""" & PrepararMontosDBLparaDB(NtasaCambio) &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Credito Elclub
        If MontosPagados(5) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(9) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "07" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(5), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Otros
        If MontosPagados(6) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(5) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "99" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(6), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If
        'Vales g
        If MontosPagados(7) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(7) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "99" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(7), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If

        'Pag. Movil
        If MontosPagados(9) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(8) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "99" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(9), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = True

        End If


        'Eletronico generico
        If MontosPagados(10) > 0 Then
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If

            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(10) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & "11" & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontosPagados(10), NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & Left(Monex1.ToString(), 3) & """" &
                       ",""tipoCambio"":""" & PrepararMontosDBLparaDB(NtasaCambio) & """" &
                       "}")
            ProducItemIntFormPAy = True

        End If

        'Any
        If FormaPagoFct.Length = 0 Then
            ' Fallback used when no payment entry was produced: a single forma 99 entry for
            ' MontoTotalPropio, so formasPago is never sent as an empty list.
            If ProducItemIntFormPAy Then
                FormaPagoFct.Append(",")
            End If
            FormaPagoFct.Append("{""descripcion"":""" & CCategoryMP.DevCategoriaMedioPagoSTR(0) & """" &
                               ",""fecha"":""" & FechaEmite & """" &
                        ",""forma"":""" & 99 & """" &
                       ",""monto"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, MontoTotalPropio, NmonedaFCT), decTot, 0)) & """" &
                       ",""moneda"":""" & "VES" & """" &
                                       ",""tipoCambio"":""" &
                     """}")
            ProducItemIntFormPAy = False

        End If

        ''##|Totales Items
        Dim TotalImpuestosStr As New StringBuilder
        TotalImpuestosStr.Length = 0
        Dim ProductItemImptS As Boolean = False

        ' Tax subtotals in the document currency, in a fixed order: the exempt base from
        ' BasesImpo(4), then P from BasesImpo(3), then G, R and A from BasesImpo(0) to (2) with
        ' rates Iva1 to Iva3 and amounts TaxAmount(0) to (2), then IGTF. A zero or negative base
        ' leaves its entry out.
        If BasesImpo(4) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosStr.Append(",")
            End If

            ' These subtotals pass LTmonedaCH a rate of 0, while the item and payment amounts pass
            ' NtasaCambio.
            TotalImpuestosStr.Append("{""codigoTotalImp"":""E"",""alicuotaImp"":""0.00"",""baseImponibleImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(4), NmonedaFCT), decTot, 0)) & """,""valorTotalImp"":""0.00""}")
            ProductItemImptS = True

        End If
        If BasesImpo(3) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosStr.Append(",")
            End If

            TotalImpuestosStr.Append("{""codigoTotalImp"":""P"",""alicuotaImp"":""0.00"",""baseImponibleImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(3), NmonedaFCT), decTot, 0)) & """,""valorTotalImp"":""0.00""}")
            ProductItemImptS = True

        End If
        If BasesImpo(0) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosStr.Append(",")
            End If

            TotalImpuestosStr.Append("{""codigoTotalImp"":""G"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(Iva1) & """" &
                                        ",""baseImponibleImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(0), NmonedaFCT), decTot, 0)) & """" &
                                       ",""valorTotalImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, TaxAmount(0), NmonedaFCT), decTot, 0)) & """}")
            ProductItemImptS = True

        End If

        If BasesImpo(1) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosStr.Append(",")
            End If

            TotalImpuestosStr.Append("{""codigoTotalImp"":""R"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(Iva2) & """,""baseImponibleImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(1), NmonedaFCT), decTot, 0)) & """,""valorTotalImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, TaxAmount(1), NmonedaFCT), decTot, 0)) & """}")
            ProductItemImptS = True

        End If
        'A
        If BasesImpo(2) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosStr.Append(",")
            End If

            TotalImpuestosStr.Append("{""codigoTotalImp"":""A"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(Iva3) & """,""baseImponibleImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, BasesImpo(2), NmonedaFCT), decTot, 0)) & """,""valorTotalImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, TaxAmount(2), NmonedaFCT), decTot, 0)) & """}")
            ProductItemImptS = True

        End If
        ''AÑADIR IGTF
        If NmontoIGTF > 0 Then
            ' IGTF is 3 percent of NmontoIGTF: a base of 1000 gives 30, listed together with the
            ' base of 1000.
            Dim PercIGTF As Double = 3
            Dim MontoIGTF As Double = My_Formati(NmontoIGTF * PercIGTF / 100, decTot, 0)
            If ProductItemImptS Then
                TotalImpuestosStr.Append(",")
            End If

            TotalImpuestosStr.Append("{""codigoTotalImp"":""IGTF"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(PercIGTF) & """,""baseImponibleImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, NmontoIGTF, NmonedaFCT), decTot, 0)) & """,""valorTotalImp"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(0, MontoIGTF, NmonedaFCT), decTot, 0)) & """}")
            ProductItemImptS = True

        End If


        Dim TotalImpuestosolStr As New StringBuilder
        TotalImpuestosolStr.Length = 0
        ProductItemImptS = False

        ' The second list repeats the same entries in the same order, with every amount converted
        ' by PriceInDifMoneyDownS using NtasaCambio, for totalesOtraMoneda.
        If BasesImpo(4) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosolStr.Append(",")
            End If

            TotalImpuestosolStr.Append("{""codigoTotalImp"":""E"",""alicuotaImp"":""0.00"",""baseImponibleImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(4), NtasaCambio)) & """,""valorTotalImp"":""0.00""}")
            ProductItemImptS = True

        End If
        If BasesImpo(3) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosolStr.Append(",")
            End If

            TotalImpuestosolStr.Append("{""codigoTotalImp"":""P"",""alicuotaImp"":""0.00"",""baseImponibleImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(3), NtasaCambio)) & """,""valorTotalImp"":""0.00""}")
            ProductItemImptS = True

        End If
        If BasesImpo(0) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosolStr.Append(",")
            End If

            TotalImpuestosolStr.Append("{""codigoTotalImp"":""G"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(Iva1) & """" &
                                        ",""baseImponibleImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(0), NtasaCambio)) & """" &
                                       ",""valorTotalImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(0), NtasaCambio)) & """}")
            ProductItemImptS = True

        End If

        If BasesImpo(1) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosolStr.Append(",")
            End If

            TotalImpuestosolStr.Append("{""codigoTotalImp"":""R"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(Iva2) & """,""baseImponibleImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(1), NtasaCambio)) & """,""valorTotalImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(1), NtasaCambio)) & """}")
            ProductItemImptS = True

        End If
        'A
        If BasesImpo(2) > 0 Then
            If ProductItemImptS Then
                TotalImpuestosolStr.Append(",")
            End If

            TotalImpuestosolStr.Append("{""codigoTotalImp"":""A"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(Iva3) & """,""baseImponibleImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(2), NtasaCambio)) & """,""valorTotalImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(2), NtasaCambio)) & """}")
            ProductItemImptS = True

        End If
        ''AÑADIR IGTF
        If NmontoIGTF > 0 Then
            Dim PercIGTF As Double = 3
            Dim MontoIGTF As Double = My_Formati(NmontoIGTF * PercIGTF / 100, decTot, 0)
            If ProductItemImptS Then
                TotalImpuestosolStr.Append(",")
            End If

            TotalImpuestosolStr.Append("{""codigoTotalImp"":""IGTF"",""alicuotaImp"":""" & PrepararMontosDBLparaDB(PercIGTF) & """,""baseImponibleImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(NmontoIGTF, NtasaCambio)) & """,""valorTotalImp"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(MontoIGTF, NtasaCambio)) & """}")
            ProductItemImptS = True

        End If

        ' The taxed total includes BasesImpo(3) along with the three rated bases, and the exempt
        ' total is BasesImpo(4). For example, bases 100, 50, 0, 20 and 30 give montoGravadoTotal
        ' 170, montoExentoTotal 30 and subtotal 200. These totals do not pass through LTmonedaCH,
        ' unlike the item and payment amounts.
        Dim TotalGravadoFct As Double = BasesImpo(0) + BasesImpo(1) + BasesImpo(2) + BasesImpo(3)

        Dim TotalesStr As New StringBuilder
        TotalesStr.Length = 0

        ''localfct= ajuste con Globald e producto.
        TotalesStr.Append("""totales"": {""nroItems"":""" & Num_rowFctO &
                    """,""montoGravadoTotal"":""" & PrepararMontosDBLparaDB(TotalGravadoFct) &
                   """,""montoExentoTotal"":""" & PrepararMontosDBLparaDB(BasesImpo(4)) &
                """,""subtotal"":""" & PrepararMontosDBLparaDB(TotalGravadoFct + BasesImpo(4)) &
                """,""totalAPagar"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) &
                    """,""totalIVA"":""" & PrepararMontosDBLparaDB(TaxAmount(0) + TaxAmount(1) + TaxAmount(2)) &
                """,""montoTotalConIVA"":""" & PrepararMontosDBLparaDB(MontoTotalPropio) &
                """,""montoEnLetras"":""" & Num2Text(MontoTotalPropio) &
            """,""totalDescuento"":""" & PrepararMontosDBLparaDB(Tot_Desc) &
                   """,""listaDescBonificacion"": [")
        Dim ProducItemIntDesGB As Boolean = False

        ' Discount list: first the sum of per-item discounts collected in localfct, then the
        ' global discount labelled with prdes, so prdes 5 gives Descuento Global del 5 %.
        If localfct > 0 Then
            TotalesStr.Append("{""descDescuento"":""" & "Descuentos Por productos " & """" &
                               ",""montoDescuento"":""" & PrepararMontosDBLparaDB(localfct) & """}")
            ProducItemIntDesGB = True

        End If
        If Tot_Desc > 0 Then
            If ProducItemIntDesGB Then
                TotalesStr.Append(",")
            End If

            TotalesStr.Append("{""descDescuento"":""" & "Descuento Global del " & prdes & " %" & """" &
                               ",""montoDescuento"":""" & PrepararMontosDBLparaDB(Tot_Desc) & """}")
            ProducItemIntDesGB = True

        End If
        ' Closes the discount list. impuestosSubtotal and formasPago then complete the totales
        ' object, which ends with a comma.
        TotalesStr.Append("],")

        'Impuesto Subtotals
        TotalesStr.Append("""impuestosSubtotal"": [" & TotalImpuestosStr.ToString & "],")


        'Formas de paagos
        TotalesStr.Append("""formasPago"":[" & FormaPagoFct.ToString & "]},")


        Dim TotalesRetencionStr As New StringBuilder
        ''FIRST, DONOT APLIC
        TotalesRetencionStr.Length = 0
        Const Numeroretenciones As String = "No disponible"
        Dim Siderethav As Boolean = False
        ' Withholding totals are added only when Reteniva or RetenIslr is positive.
        ' numeroCompRetencion is the constant text No disponible, and totalIGTF is a converted
        ' zero.
        If Reteniva > 0 Then
            Siderethav = True
        End If
        If RetenIslr > 0 Then
            Siderethav = True
        End If
        If Siderethav Then
            TotalesRetencionStr.Append("""totalesRetencion"":{""totalBaseImponible"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, BasesImpo(0) + BasesImpo(1) + BasesImpo(2), NmonedaFCT), decTot, 0)) &
                           """,""numeroCompRetencion"":""" & Numeroretenciones &
                            """,""fechaEmisionCR"":""" & FechaEmite &
                            """,""totalIVA"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, TaxAmount(0) + TaxAmount(1) + TaxAmount(2), NmonedaFCT), decTot, 0)) &
                 """,""totalRetenido"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, Reteniva, NmonedaFCT), decTot, 0)) &
            """,""totalISRL"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, RetenIslr, NmonedaFCT), decTot, 0)) &
                 """,""totalIGTF"":""" & PrepararMontosDBLparaDB(My_Formati(LTmonedaCH(NtasaCambio, 0, NmonedaFCT), decTot, 0)) & """},")

        End If

        Dim SegundaMonedaStr As New StringBuilder
        SegundaMonedaStr.Length = 0
        ' Other-currency block: moneda is the full NmonedaFCT text, not the three-letter cut used
        ' in the header, and the amounts go through PriceInDifMoneyDownS. It is the last header
        ' section, so it ends without a comma.
        SegundaMonedaStr.Append("""totalesOtraMoneda"":{""moneda"":""" & NmonedaFCT &
                 """,""tipoCambio"":""" & PrepararMontosDBLparaDB(NtasaCambio) &
                 """,""montoGravadoTotal"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TotalGravadoFct, NtasaCambio)) &
                    """,""montoExentoTotal"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(BasesImpo(4), NtasaCambio)) &
                 """,""subtotal"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TotalGravadoFct + BasesImpo(4), NtasaCambio)) &
                """,""totalAPagar"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(MontoTotalPropio, NtasaCambio)) &
                  """,""totalIVA"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(TaxAmount(0) + TaxAmount(1) + TaxAmount(2), NtasaCambio)) &
                 """,""montoTotalConIVA"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(MontoTotalPropio, NtasaCambio)) &
                    """,""montoEnLetras"":""" & Num2Text(PriceInDifMoneyDownS(MontoTotalPropio, NtasaCambio)) &
                """,""totalDescuento"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(Tot_Desc, NtasaCambio)) &
                 """,""listaDescBonificacion"": [")
        Dim ProducItemInDeGlobcurr As Boolean = False

        ' Same two discount entries as in totales, converted with PriceInDifMoneyDownS.
        If localfct > 0 Then
            SegundaMonedaStr.Append("{""descDescuento"":""" & "Descuentos Por productos " & """" &
                               ",""montoDescuento"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(localfct, NtasaCambio)) & """}")
            ProducItemInDeGlobcurr = True

        End If
        If Tot_Desc > 0 Then
            If ProducItemInDeGlobcurr Then
                SegundaMonedaStr.Append(",")
            End If

            SegundaMonedaStr.Append("{""descDescuento"":""" & "Descuento Global del " & prdes & " %" & """" &
                               ",""montoDescuento"":""" & PrepararMontosDBLparaDB(PriceInDifMoneyDownS(Tot_Desc, NtasaCambio)) & """}")
            ProducItemInDeGlobcurr = True

        End If
        SegundaMonedaStr.Append("],")

        'Impuesto Subtotals
        'TotalImpuestosS
        SegundaMonedaStr.Append("""impuestosSubtotal"": [" & TotalImpuestosolStr.ToString & "]}")

        ''##|Final del subtotal
        Dim TranslagFinal As New StringBuilder
        TranslagFinal.Length = 0

        ' Every section appended before SegundaMonedaStr ends with a comma. The optional sections,
        ' the terceros and the retention totals, are empty strings when unused, so they add
        ' nothing.
        TranslagFinal.Append(strSetheaderT.ToString)
        TranslagFinal.Append(VendedorStr.ToString)
        TranslagFinal.Append(compradorFct.ToString)
        TranslagFinal.Append(terceroFCTstr.ToString)
        TranslagFinal.Append(TerceroFctStr2.ToString)
        TranslagFinal.Append(TotalesStr.ToString)
        TranslagFinal.Append(TotalesRetencionStr.ToString)
        TranslagFinal.Append(SegundaMonedaStr.ToString)

        ''##|TotalesEn otraMoneda
        'FinalEnviado a Tfhka

        Dim totargone As New StringBuilder
        totargone.Length = 0
        Dim productItemI As Boolean = False
        totargone.Append("""infoAdicional"": [")
        '###########################
        'ProcesarMensajeentexto para fcturaas sin items....
        'MensajeINAlldocs, MensajeEnFacturayNotas.
        If MensajeINAlldocs.ToString <> "" Then
            totargone.Append("{""campo"":""" & "Informativo" & """,""valor"":""" & MensajeINAlldocs.ToString & """}")
            productItemI = True
        End If
        If MensajeNuevo <> "" Then
            If productItemI Then
                totargone.Append(",")
            End If

            totargone.Append("{""campo"":""" & "Informativo" & """,""valor"":""" & MensajeNuevo & """}")
            productItemI = True
        End If
        If MensajeEnFacturayNotas.ToString <> "" Then
            If productItemI Then
                totargone.Append(",")
            End If

            totargone.Append("{""campo"":""" & "Informativo" & """,""valor"":""" & MensajeEnFacturayNotas.ToString & """}")
            productItemI = True
        End If

        ' An empty infoAdicional list is still sent as [].
        totargone.Append("]")

        ConvertedInJson.Clear()
        ' Final shape: documentoElectronico holding encabezado, followed by detallesItems and
        ' infoAdicional.
        ConvertedInJson.Append("{""documentoElectronico"": {""encabezado"": {" & TranslagFinal.ToString & "}," _
                               & DetallesItemsFct.ToString & totargone.ToString)

        ConvertedInJson.Append("}}")


        'VErifcar token....
        'Generate Ubl Notadecredito
        Dim LinkBase As String = UrlLink & "" & "Emision"


        ' A 401 here renews the token only for later calls. This document is still reported as
        ' failed and gives back its reserved number.
        Dim ResultDdataTfhka As String = PostComProcesar(LinkBase, ConvertedInJson.ToString, "Bearer " & TfhTokenMain)
        'Anilar corre d un valir sttiko
        If AdministraResultadoTfhka(ResultDdataTfhka) Then
            ' 201|<JSON RESPUESTA EXITOSA)
            LocalAnsewer = "201|" & LocalAnswer
        Else
            LocalAnsewer = "199|" & LocalAnswer

            ' Any non-success decrements the counter taken above: b for type 1, c for 2, d for 3,
            ' none for 4, and a for everything else. This includes a transport error after which
            ' the service's own state is unknown.
            If Idtipoc = 1 Then
                If Nrft = "0" Then
                    DisminuirNumbers("b"c)

                End If
            ElseIf Idtipoc = 2 Then
                If Nrft = "0" Then
                    DisminuirNumbers("c"c)

                End If
            ElseIf Idtipoc = 3 Then
                If Nrft = "0" Then
                    DisminuirNumbers("d"c)

                End If

            ElseIf Idtipoc <> 4 Then
                If Nrft = "0" Then
                    DisminuirNumbers("a"c)

                End If
            End If

        End If

        Return LocalAnsewer
        'La facturacion de correcion en caso que se gunrande un Ivaen Negativo o 0, debe asignar el valor 99 en el codigo de impesto

    End Function
End Class
