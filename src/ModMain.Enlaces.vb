''' <summary>
''' Module-level entry points for the code/text lookups that Funcioncitas_Htl and Prod_listados
''' hold as instance members, so that the unqualified calls of the forms reach them. Each one hands
''' on to the class member; the lookups keep no state, so one shared instance of each serves all.
''' </summary>
Partial Module ModMain

    ''' <summary>
    ''' Created on the module's first use and never replaced, so every Funcioncitas_Htl wrapper
    ''' below calls this one instance.
    ''' </summary>
    Private ReadOnly ListadosHtl As New Funcioncitas_Htl
    ''' <summary>
    ''' Prod_listados follows the same pattern: this single instance serves every wrapper in the
    ''' second region.
    ''' </summary>
    Private ReadOnly ListadosProd As New Prod_listados

#Region "Funcioncitas_Htl"
    ''' <summary>
    ''' Each wrapper passes its argument unchanged to the member of the same name and returns that
    ''' member's result as is, so any range check or default for unknown input comes from the class,
    ''' not from here.
    ''' </summary>
    Friend Function TiposHabitacionesSTR(ByVal ine As Integer) As String
        Return ListadosHtl.TiposHabitacionesSTR(ine)
    End Function
    Friend Function TiposHabitacionesINT(ByVal ine As String) As Integer
        Return ListadosHtl.TiposHabitacionesINT(ine)
    End Function
    Friend Function CategoriasHabitacionesSTR(ByVal ine As Integer) As String
        Return ListadosHtl.CategoriasHabitacionesSTR(ine)
    End Function
    Friend Function CategoriasHabitacionesINT(ByVal ine As String) As Integer
        Return ListadosHtl.CategoriasHabitacionesINT(ine)
    End Function
    Friend Function EstadiasSTR(ByVal ilo As Integer) As String
        Return ListadosHtl.EstadiasSTR(ilo)
    End Function
    Friend Function EstadiasINT(ByVal ilo As String) As Integer
        Return ListadosHtl.EstadiasINT(ilo)
    End Function
    Friend Function StatusReservacSTR(ByVal ilo As Integer) As String
        Return ListadosHtl.StatusReservacSTR(ilo)
    End Function
    Friend Function StatusReservacINT(ByVal ilo As String) As Integer
        Return ListadosHtl.StatusReservacINT(ilo)
    End Function
    ''' <summary>
    ''' The StatusCuenta and CustomerOrHuesped pairs take and return Byte rather than Integer,
    ''' matching the class members, so a caller holding an Integer must narrow it first.
    ''' </summary>
    Friend Function StatusCuentaSTR(ByVal ilo As Byte) As String
        Return ListadosHtl.StatusCuentaSTR(ilo)
    End Function
    Friend Function StatusCuentaByte(ByVal ilo As String) As Byte
        Return ListadosHtl.StatusCuentaByte(ilo)
    End Function
    Friend Function CustomerOrHuespedSTR(ByVal nid As Byte) As String
        Return ListadosHtl.CustomerOrHuespedSTR(nid)
    End Function
    Friend Function CustomerOrHuespedByte(ByVal nid As String) As Byte
        Return ListadosHtl.CustomerOrHuespedByte(nid)
    End Function
    Friend Function AmbitoFlySTR(ByVal ilo As Integer) As String
        Return ListadosHtl.AmbitoFlySTR(ilo)
    End Function
    Friend Function AmbitoFlyINT(ByVal ilo As String) As Integer
        Return ListadosHtl.AmbitoFlyINT(ilo)
    End Function
    ''' <summary>
    ''' From here to TipoGeneroSTR only the STR direction is wrapped; this module offers no INT
    ''' counterpart for these lookups.
    ''' </summary>
    Friend Function UbicaHabSTR(ByVal ine As Integer) As String
        Return ListadosHtl.UbicaHabSTR(ine)
    End Function
    Friend Function PaisNameSTR(ByVal ilol As Integer) As String
        Return ListadosHtl.PaisNameSTR(ilol)
    End Function
    Friend Function TiposIdentificaSTR(ByVal ilol As Integer) As String
        Return ListadosHtl.TiposIdentificaSTR(ilol)
    End Function
    Friend Function EstadoCivilSTR(ByVal ilol As Integer) As String
        Return ListadosHtl.EstadoCivilSTR(ilol)
    End Function
    Friend Function TipodeVisaSTR(ByVal ilol As Integer) As String
        Return ListadosHtl.TipodeVisaSTR(ilol)
    End Function
    Friend Function TipoGeneroSTR(ByVal ilol As Integer) As String
        Return ListadosHtl.TipoGeneroSTR(ilol)
    End Function
    ''' <summary>
    ''' FechaA, FechaB and the Tipodatos flag are forwarded in the same order, so they mean here
    ''' exactly what they mean in Funcioncitas_Htl.CalcularRetrasoDate.
    ''' </summary>
    Friend Function CalcularRetrasoDate(ByVal FechaA As Date, ByVal FechaB As Date, ByVal Tipodatos As Boolean) As String
        Return ListadosHtl.CalcularRetrasoDate(FechaA, FechaB, Tipodatos)
    End Function
#End Region

#Region "Prod_listados"
    ''' <summary>
    ''' Wrappers in this region go to ListadosProd. DevIdentifica and DevCategoriaMedioPago are the
    ''' only pairs with both directions; DevJuridico and DevContribuye are text-only.
    ''' </summary>
    Friend Function DevIdentificaSTR(ByVal cmbiden As Integer) As String
        Return ListadosProd.DevIdentificaSTR(cmbiden)
    End Function
    Friend Function DevIdentificaINT(ByVal cmbiden As String) As Integer
        Return ListadosProd.DevIdentificaINT(cmbiden)
    End Function
    Friend Function DevJuridicoSTR(ByVal cmbjur As Integer) As String
        Return ListadosProd.DevJuridicoSTR(cmbjur)
    End Function
    Friend Function DevContribuyeSTR(ByVal cmbcom As Integer) As String
        Return ListadosProd.DevContribuyeSTR(cmbcom)
    End Function
    Friend Function DevCategoriaMedioPagoSTR(ByVal ndato As Byte) As String
        Return ListadosProd.DevCategoriaMedioPagoSTR(ndato)
    End Function
    Friend Function DevCategoriaMedioPagoBYTE(ByVal ndato As String) As Byte
        Return ListadosProd.DevCategoriaMedioPagoBYTE(ndato)
    End Function
    ''' <summary>
    ''' These three Subs take their target as Object and hand it over untouched, so the
    ''' Prod_listados member alone decides what kind of object it accepts.
    ''' </summary>
    Friend Sub Country_list_integred(ByVal oblo As Object)
        ListadosProd.Country_list_integred(oblo)
    End Sub
    Friend Sub Dev_HuellaDigitalIntegreted(ByVal oblo As Object)
        ListadosProd.Dev_HuellaDigitalIntegreted(oblo)
    End Sub
    ''' <summary>
    ''' licodecountry is forwarded together with the object, in the same position.
    ''' </summary>
    Friend Sub Dev_printerInvoice_integred(ByVal oblo As Object, ByVal licodecountry As Integer)
        ListadosProd.Dev_printerInvoice_integred(oblo, licodecountry)
    End Sub
#End Region

End Module
