''' <summary>
''' The program's one door to the digital-invoice providers. Every member takes the configured
''' printer name ("Factura Digital ..." as Prod_listados lists them), picks the provider class of
''' that name (FctDig_CGImprenta, FctDig_Novus, FctDig_smart, FctDig_Serdimpre, FctDig_TheFhkaVE,
''' FctDig_Unidigital, FctDig_emisionCo) and hands the call on. What a provider does not offer is
''' reported as not available.
''' </summary>
Public Class FctDigital

    Friend Enum Proveedor
        Ninguno
        CG
        Novus
        Smart
        Serdimpre
        TheFhkaVE
        Unidigital
        EmisionCo
    End Enum

    Friend Shared Function Elegir(ByVal nimpresora As String) As Proveedor
        Select Case nimpresora
            Case "Factura Digital CG" : Return Proveedor.CG
            Case "Factura Digital Novus" : Return Proveedor.Novus
            Case "Factura Digital Smart" : Return Proveedor.Smart
            Case "Factura Digital Serdimpre" : Return Proveedor.Serdimpre
            Case "Factura Digital TheFHKA_VE" : Return Proveedor.TheFhkaVE
            Case "Factura Digital Unidigital" : Return Proveedor.Unidigital
            Case "Factura Digital E-mision" : Return Proveedor.EmisionCo
        End Select
        Return Proveedor.Ninguno
    End Function

    Friend Shared Sub NoDisponible(ByVal nimpresora As String)
        MsgBox("¡Proceso No Disponible para " & nimpresora & "!", MsgBoxStyle.Exclamation, "No Disponible")
    End Sub

    ''' <summary>
    ''' Document type code of the CG, Serdimpre and Unidigital services: NCD is NC, NDB is ND and
    ''' the rest FA.
    ''' </summary>
    Private Function TipoFaNcNd(ByVal ntipo As String) As String
        If ntipo = "NCD" Then Return "NC"
        If ntipo = "NDB" Then Return "ND"
        Return "FA"
    End Function

    ''' <summary>
    ''' Voids document ndoc (control number nctrl) at the provider. ntipo is 0 invoice, 1 credit
    ''' note, 2 debit note. True when the provider accepted it.
    ''' </summary>
    Friend Function AnularDocumentoDig(ByVal nimpresora As String, ByVal ntipo As Integer, ByVal ndoc As String, ByVal nctrl As String,
                                       ByVal nmotivo As String, ByVal nserie As String, ByVal nfecha As String, ByVal nhora As String) As Boolean
        Dim respuesta As String
        Select Case Elegir(nimpresora)
            Case Proveedor.CG
                respuesta = New FctDig_CGImprenta().AnularInvoice(nctrl)
            Case Proveedor.Serdimpre
                respuesta = New FctDig_Serdimpre().AnularInvoice(nctrl)
            Case Proveedor.Unidigital
                respuesta = New FctDig_Unidigital().AnularInvoice(nctrl)
            Case Proveedor.Novus
                respuesta = New FctDig_Novus().AnularInvoice(ntipo, ndoc, nctrl, nmotivo)
            Case Proveedor.Smart
                respuesta = New FctDig_smart().AnularInvoice(ntipo, ndoc, nctrl, nmotivo)
            Case Proveedor.TheFhkaVE
                respuesta = New FctDig_TheFhkaVE().AnularInvoice(nserie, ntipo, ndoc, nctrl, nmotivo, nfecha, nhora)
            Case Proveedor.EmisionCo
                respuesta = New FctDig_emisionCo().AnularInvoice(nserie, ntipo, ndoc, nctrl, nmotivo, nfecha, nhora)
            Case Else
                NoDisponible(nimpresora)
                Return False
        End Select
        Return Strings.Left(respuesta, 3) = "201"
    End Function

    ''' <summary>
    ''' Asks the provider to mail document ndoc (type "FCT", "NCD", "NDB", ..., control number
    ''' nctrl) to nemail. True when the provider took the request.
    ''' </summary>
    Friend Function EnvairDocumentoDigEmail(ByVal nimpresora As String, ByVal ntipo As String, ByVal ndoc As String, ByVal nctrl As String,
                                            ByVal nemail As String, ByVal nserie As String) As Boolean
        Select Case Elegir(nimpresora)
            Case Proveedor.CG
                Return New FctDig_CGImprenta().EnviarEmailInvoice(ntipo, ndoc, nemail).EndsWith("|true")
            Case Proveedor.Serdimpre
                Return New FctDig_Serdimpre().EnviarEmailInvoice(ntipo, ndoc, nemail).EndsWith("|true")
            Case Proveedor.Unidigital
                Return New FctDig_Unidigital().EnviarEmailInvoice(ntipo, ndoc, nemail).EndsWith("|true")
            Case Proveedor.Novus
                Return Strings.Left(New FctDig_Novus().EnviarEmailInvoice(nctrl, nemail), 3) = "201"
            Case Proveedor.Smart
                Return Strings.Left(New FctDig_smart().EnviarEmailInvoice(nctrl, nemail), 3) = "201"
            Case Proveedor.TheFhkaVE
                Return Strings.Left(New FctDig_TheFhkaVE().EnviarEmailInvoice(nserie, ntipo, nctrl, nemail, ndoc), 3) = "201"
            Case Proveedor.EmisionCo
                Return Strings.Left(New FctDig_emisionCo().EnviarEmailInvoice(nserie, ntipo, nctrl, nemail, ndoc), 3) = "201"
        End Select
        NoDisponible(nimpresora)
        Return False
    End Function

    ''' <summary>
    ''' Downloads document ndoc (type ntipo, control number nctrl) as nformato ("pdf" or "xml")
    ''' into the file narchivo. Only The Factory HKA's service offers the download.
    ''' </summary>
    Friend Function Descargar_Documento(ByVal nimpresora As String, ByVal narchivo As String, ByVal nserie As String, ByVal ntipo As String,
                                        ByVal nctrl As String, ByVal ndoc As String, ByVal nformato As String) As Boolean
        If Elegir(nimpresora) = Proveedor.TheFhkaVE Then
            Return New FctDig_TheFhkaVE().DescargarDocInvoice(nserie, ntipo, nctrl, ndoc, nformato, narchivo)
        End If
        NoDisponible(nimpresora)
        Return False
    End Function

    ''' <summary>
    ''' Asks the provider where document ndoc of type ntipo stands, shows the answer and returns
    ''' it: the control number it holds (CG, Serdimpre, Unidigital) or the tracking reply (The
    ''' Factory HKA, E-mision).
    ''' </summary>
    Friend Function EstadoDocumento(ByVal nimpresora As String, ByVal ndoc As String, ByVal ntipo As String) As String
        Dim respuesta As String
        Select Case Elegir(nimpresora)
            Case Proveedor.CG
                respuesta = New FctDig_CGImprenta().ObtenerNroControl(TipoFaNcNd(ntipo), ndoc)
            Case Proveedor.Serdimpre
                respuesta = New FctDig_Serdimpre().ObtenerNroControl(TipoFaNcNd(ntipo), ndoc)
            Case Proveedor.Unidigital
                respuesta = New FctDig_Unidigital().ObtenerNroControl(TipoFaNcNd(ntipo), ndoc)
            Case Proveedor.TheFhkaVE
                respuesta = New FctDig_TheFhkaVE().RatrearEmailInvoice("", ntipo, ndoc)
            Case Proveedor.EmisionCo
                respuesta = New FctDig_emisionCo().RatrearEmailInvoice("", ntipo, ndoc)
            Case Else
                NoDisponible(nimpresora)
                Return ""
        End Select
        Select Case Elegir(nimpresora)
            Case Proveedor.CG, Proveedor.Serdimpre, Proveedor.Unidigital
                If respuesta = "" Then
                    MsgBox("¡El documento " & ntipo & " " & ndoc & " no se encontró en el proveedor!", MsgBoxStyle.Exclamation, "Estado del Documento")
                Else
                    MsgBox("Documento " & ntipo & " " & ndoc & " registrado con el Número de Control " & respuesta, MsgBoxStyle.Information, "Estado del Documento")
                End If
            Case Else
                Dim partes() As String = Split(respuesta & "|", "|")
                If partes(0) = "201" Then
                    MsgBox("Documento " & ntipo & " " & ndoc & vbNewLine & Mid(respuesta, 5), MsgBoxStyle.Information, "Estado del Documento")
                Else
                    MsgBox("¡No se obtuvo el estado del documento " & ntipo & " " & ndoc & "!" & vbNewLine & Mid(respuesta, 5), MsgBoxStyle.Exclamation, "Estado del Documento")
                End If
        End Select
        Return respuesta
    End Function
End Class
