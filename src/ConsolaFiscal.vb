''' <summary>
''' The fiscal printer commands of the console (FiscalInf) and of the printer setup (Conffiscal)
''' that the fiscal layer does not offer: X report, fiscal memory reports by dates and by Z
''' numbers, header and footer lines, date and time, tax rates and payment names. Each goes to
''' the driver of the model named ("Impresora Fiscal ..."), picked as Fiscales picks it: The
''' Factory HKA models, Bematech, Vmax, and the other models through FiscalPrinters_CorpEcrs.
''' A command the model's driver lacks answers False.
''' </summary>
Friend Class ConsolaFiscal

    Private ReadOnly Modelo As Fiscales.Controlador

    Friend Sub New(ByVal nimpresora As String)
        Modelo = Fiscales.Elegir(nimpresora)
    End Sub

    Friend Function ReporteX() As Boolean
        Select Case Modelo
            Case Fiscales.Controlador.TheFactory : Return New FiscalPrinters_TheFactory().BIO_CierreX()
            Case Fiscales.Controlador.Bematech : Return New FiscalPrinters_Bematech().BM_CierreX()
            Case Fiscales.Controlador.Vmax : Return New FiscalPrinters_Vmax().Vx_CierreX()
            Case Fiscales.Controlador.CorpEcrs : Return New FiscalPrinters_CorpEcrs().QUO_CierreX()
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Fiscal memory report between two dates.
    ''' </summary>
    Friend Function MemoriaPorFechas(ByVal f1 As Date, ByVal f2 As Date) As Boolean
        Dim d1 As String = Format(f1, "dd/MM/yyyy")
        Dim d2 As String = Format(f2, "dd/MM/yyyy")
        Select Case Modelo
            Case Fiscales.Controlador.TheFactory : Return New FiscalPrinters_TheFactory().BIO_Report_FechasMF(d1, d2, "")
            Case Fiscales.Controlador.Bematech : Return New FiscalPrinters_Bematech().BM_Auditoria(Format(f1, "ddMMyy"), Format(f2, "ddMMyy"), 2)
            Case Fiscales.Controlador.Vmax : Return New FiscalPrinters_Vmax().Vx_Report_fECHas(d1, d2, "")
            Case Fiscales.Controlador.CorpEcrs : Return New FiscalPrinters_CorpEcrs().QUO_Report_FechasMF(d1, d2, "")
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Fiscal memory report between two Z closing numbers.
    ''' </summary>
    Friend Function MemoriaPorZetas(ByVal z1 As String, ByVal z2 As String) As Boolean
        Select Case Modelo
            Case Fiscales.Controlador.TheFactory : Return New FiscalPrinters_TheFactory().BIO_Report_NuZetaMF(z1, z2, "")
            Case Fiscales.Controlador.Bematech : Return New FiscalPrinters_Bematech().BM_Auditoria(z1, z2, 1)
            Case Fiscales.Controlador.Vmax : Return New FiscalPrinters_Vmax().Vx_Report_NuZeta(z1, z2, "")
            Case Fiscales.Controlador.CorpEcrs : Return New FiscalPrinters_CorpEcrs().QUO_Report_NuZetaMF(z1, z2, "")
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The eight header lines (t has at least 8 items).
    ''' </summary>
    Friend Function Encabezados(ByVal t() As String) As Boolean
        Select Case Modelo
            Case Fiscales.Controlador.TheFactory : Return New FiscalPrinters_TheFactory().BIO_CambiarEncabezados(t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7))
            Case Fiscales.Controlador.Vmax : Return New FiscalPrinters_Vmax().Vx_CambiarEncabezados(t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7), 40)
            Case Fiscales.Controlador.CorpEcrs : Return New FiscalPrinters_CorpEcrs().QUO_CambiarEncabezados(t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7))
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The eight footer lines (t has at least 8 items).
    ''' </summary>
    Friend Function PiesDePagina(ByVal t() As String) As Boolean
        Select Case Modelo
            Case Fiscales.Controlador.TheFactory : Return New FiscalPrinters_TheFactory().BIO_CambiarPiedePagina(t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7))
            Case Fiscales.Controlador.Vmax : Return New FiscalPrinters_Vmax().Vx_CambiarPiedePagina(t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7), 40)
            Case Fiscales.Controlador.CorpEcrs : Return New FiscalPrinters_CorpEcrs().QUO_CambiarPiedePagina(t(0), t(1), t(2), t(3), t(4), t(5), t(6), t(7))
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Sets the printer clock to nfecha and nhora.
    ''' </summary>
    Friend Function FechaHora(ByVal nfecha As Date, ByVal nhora As Date) As Boolean
        Dim d As String = Format(nfecha, "dd/MM/yyyy")
        Dim h As String = Format(nhora, "HH:mm:ss")
        Select Case Modelo
            Case Fiscales.Controlador.TheFactory : Return New FiscalPrinters_TheFactory().BIO_CambiarFechaHora(d, h)
            Case Fiscales.Controlador.Vmax : Return New FiscalPrinters_Vmax().Vx_CambiarFecha(d, h)
            Case Fiscales.Controlador.CorpEcrs : Return New FiscalPrinters_CorpEcrs().QUO_CambiarFechaHora(d, h)
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Programs the three tax rates (The Factory HKA models).
    ''' </summary>
    Friend Function TasasIva(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        If Modelo = Fiscales.Controlador.TheFactory Then Return New FiscalPrinters_TheFactory().BIO_CambiarTasasIva(t1, t2, t3)
        Return False
    End Function

    ''' <summary>
    ''' Programs the payment method names (The Factory HKA models).
    ''' </summary>
    Friend Function MediosDePago() As Boolean
        If Modelo = Fiscales.Controlador.TheFactory Then Return New FiscalPrinters_TheFactory().BIO_AsignarMediosDePago()
        Return False
    End Function
End Class
