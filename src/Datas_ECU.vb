''' <summary>
''' Ecuador's data for the customer screens, beside COL_Datas for Colombia.
''' </summary>
Public Class Datas_ECU

    ''' <summary>
    ''' Fills the combo (a ComboBox) with the identification types of Ecuador's tax service and
    ''' selects "Cédula".
    ''' </summary>
    Friend Sub Listar_Identificacion(ByVal oblo As Object)
        Dim nuwe As ComboBox = oblo

        nuwe.Items.Clear()
        nuwe.Items.Add("RUC")
        nuwe.Items.Add("Cédula")
        nuwe.Items.Add("Pasaporte")
        nuwe.Items.Add("Consumidor Final")
        nuwe.Items.Add("Identificación del Exterior")
        nuwe.Text = "Cédula"
    End Sub
End Class
