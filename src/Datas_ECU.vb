''' <summary>
''' Ecuador's data for the customer screens, beside COL_Datas for Colombia.
''' </summary>
Public Class Datas_ECU

    ''' <summary>
    ''' Fills the combo (a ComboBox) with the identification types of Ecuador's tax service and
    ''' selects "Cédula".
    ''' </summary>
    Friend Sub Listar_Identificacion(ByVal oblo As Object)
        Dim combo As ComboBox = oblo

        combo.Items.Clear()
        combo.Items.Add("RUC")
        combo.Items.Add("Cédula")
        combo.Items.Add("Pasaporte")
        combo.Items.Add("Consumidor Final")
        combo.Items.Add("Identificación del Exterior")
        combo.Text = "Cédula"
    End Sub
End Class
