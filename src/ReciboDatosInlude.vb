''' <summary>
''' Stores a fixed set of text values, all passed in one constructor call and kept unchanged as
''' public read-write properties, so one object carries a full record from the code that gathers it
''' to the code that uses it. Every value, including totals, rates, dates and times, is a String, so
''' any formatting happens before construction and any arithmetic needs parsing later. No value is
''' validated.
''' </summary>
Friend Class ReciboDatosInlude
    Public Property reciboNro As String
    Public Property concepto As String
    Public Property nombre As String
    Public Property rifCedula As String
    Public Property id As String
    Public Property fechaEmite As String
    Public Property fechaInicio As String
    Public Property horaEmite As String
    Public Property numeroDocumento As String
    Public Property estationNombre As String
    Public Property usuarioNombre As String
    ''' <summary>
    ''' No link between the initial total, prior payments and remaining total is computed or checked
    ''' here.
    ''' </summary>
    Public Property totalDeudaInicial As String
    Public Property totalPagosPrevios As String
    Public Property totalDeuda As String
    Public Property tasaCambioMoneda As String
    Public Property monedaDoc As String
    Public Property totalRecibo As String
    Public Property ambitoDocumentos As String
    Public Property nodefinidoaun As String
    ''' <summary>
    ''' Kept exactly as passed; nothing in this class splits or reads it.
    ''' </summary>
    Public Property listadoPagosCodif As String

    ''' <summary>
    ''' All parameters are Strings and positional, so swapped arguments still compile.
    ''' </summary>
    Sub New(nreciboNro As String, nconcepto As String, nnombre As String, nrifCedula As String, nid As String, nfechaEmite As String, nfechaInicio As String, nhoraEmite As String, nnumeroDocumento As String, nestationNombre As String, nusuarioNombre As String, ntotalDeudaInicial As String, ntotalPagosPrevios As String, ntotalDeuda As String, ntasaCambioMoneda As String, nMoneda As String, ntotalRecibo As String, nambitoDocumentos As String, nnodefinidoaun As String, nlistadoPagosCodif As String)
        reciboNro = nreciboNro
        concepto = nconcepto
        nombre = nnombre
        rifCedula = nrifCedula
        id = nid
        fechaEmite = nfechaEmite
        fechaInicio = nfechaInicio
        horaEmite = nhoraEmite
        numeroDocumento = nnumeroDocumento
        estationNombre = nestationNombre
        usuarioNombre = nusuarioNombre
        totalDeudaInicial = ntotalDeudaInicial
        totalPagosPrevios = ntotalPagosPrevios
        totalDeuda = ntotalDeuda
        tasaCambioMoneda = ntasaCambioMoneda
        ' The one assignment whose parameter name differs from its property name.
        monedaDoc = nMoneda
        totalRecibo = ntotalRecibo
        ambitoDocumentos = nambitoDocumentos
        nodefinidoaun = nnodefinidoaun
        listadoPagosCodif = nlistadoPagosCodif
    End Sub

End Class
