Partial Module ModMain

    ''' <summary>
    ''' Asks a percentage for the sale (discount, service) from 0 to maximo (no ceiling when maximo
    ''' is 0). Returns -1 when cancelled or out of range, after telling the user.
    ''' </summary>
    Friend Function PedirPorcentaje(ByVal titulo As String, ByVal actual As Double, ByVal maximo As Double) As Double
        Dim resp As String = InputBox("Porcentaje (%)", titulo, CStr(actual))
        If resp = "" Then Return -1
        Dim porc As Double = NumeroDe(resp)
        If Not IsNumeric(Reemplazardecimales(resp)) Or porc < 0 Or porc > 100 Then
            MsgBox("¡Porcentaje Incorrecto!", MsgBoxStyle.Exclamation, titulo)
            Return -1
        End If
        If maximo > 0 And porc > maximo Then
            MsgBox("¡El máximo permitido es " & maximo & "%!", MsgBoxStyle.Exclamation, titulo)
            Return -1
        End If
        Return porc
    End Function

    ''' <summary>
    ''' Asks the discount percentage of a payment window, up to Max_des; where the profile asks so
    ''' (MdescU) a supervisor allows it first, for motivo. Returns -1 when refused or not given.
    ''' </summary>
    Friend Function PedirDescuento(ByVal titulo As String, ByVal actual As Double, ByVal motivo As String) As Double
        If MdescU Then
            HRespA = False
            Seguro(41, motivo)
            If Not HRespA Then Return -1
        End If
        Return PedirPorcentaje(titulo, actual, Max_des)
    End Function

End Module
