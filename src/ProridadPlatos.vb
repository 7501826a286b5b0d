''' <summary>
''' Lets the user pick a priority from 3 down to 0 for one item. The caller stores the item, place
''' and account through PreparaEspacio first; each priority button then overwrites the stored
''' priority and clicks exit, which passes the stored values to IncluirPrioridadItem and closes the
''' form.
''' </summary>
Public Class ProridadPlatos
    Dim ItemsigAfected As String
    Dim ntipePlace As Byte = 0
    Dim NroPlace As Integer = 0
    Dim NroCuenta As Integer = 0
    Dim Npriory As Byte = 0
    ''' <summary>
    ''' Must run before the form is shown; otherwise exit sends Nothing and zeros.
    ''' </summary>
    Friend Sub PreparaEspacio(nPrioryInt As Byte, ItemAfected As String, ntipeByte As Byte, nrocuentaInt As Integer, nroPlaceINt As Integer)
        ItemsigAfected = ItemAfected
        ntipePlace = ntipeByte
        NroPlace = nroPlaceINt
        NroCuenta = nrocuentaInt
        Npriory = nPrioryInt
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        ' A plain exit also runs this, resending the priority given to PreparaEspacio unchanged.
        IncluirPrioridadItem(ItemsigAfected, Npriory, NroPlace, ntipePlace, NroCuenta)
        Me.Close()
        Dispose()
    End Sub

    Private Sub ProridadPlatos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label33.BackColor = MyColorDordaBex
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Npriory = 3
        ' Routing through exit keeps saving and closing in one place for all four buttons.
        btnexit.PerformClick()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Npriory = 2
        btnexit.PerformClick()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Npriory = 1
        btnexit.PerformClick()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Npriory = 0
        btnexit.PerformClick()
    End Sub
End Class
