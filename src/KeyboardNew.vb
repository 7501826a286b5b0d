''' <summary>
''' On-screen keyboard for touch screens: it stays over the window that opened it (found by
''' its title) without taking the focus, and each key is typed into that window's active field.
''' </summary>
Public Class KeyboardNew
    Private Destino As Form

    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' nnumerico True gives only the number pad; ntitulo is the title of the window to type in.
    ''' </summary>
    Friend Sub PrepararKeyBoard(ByVal nnumerico As Boolean, ByVal ntitulo As String)
        Destino = Nothing
        For Each f As Form In Application.OpenForms
            If f IsNot Me AndAlso f.Text = ntitulo Then Destino = f : Exit For
        Next
        TopMost = True
        PnlTeclas.Controls.Clear()
        Dim filas() As String
        If nnumerico Then
            filas = {"789", "456", "123", "0.,"}
        Else
            filas = {"1234567890", "QWERTYUIOP", "ASDFGHJKLÑ", "ZXCVBNM-.@"}
        End If
        For f As Integer = 0 To filas.Length - 1
            For c As Integer = 0 To filas(f).Length - 1
                AgregarTecla(filas(f)(c).ToString, filas(f)(c).ToString, 4 + c * 54, 4 + f * 42, 50)
            Next
        Next
        Dim y As Integer = 4 + filas.Length * 42
        AgregarTecla("Espacio", " ", 4, y, 212)
        AgregarTecla("Borrar", "{BACKSPACE}", 220, y, 104)
        AgregarTecla("Enter", "{ENTER}", 328, y, 104)
        AgregarTecla("Cerrar", "", 436, y, 104)
    End Sub

    Private Sub AgregarTecla(ByVal texto As String, ByVal envia As String, ByVal x As Integer, ByVal y As Integer, ByVal ancho As Integer)
        Dim b As New Button
        b.Text = texto : b.Tag = envia
        b.Location = New Point(x, y) : b.Size = New Size(ancho, 38)
        b.TabStop = False
        AddHandler b.Click, AddressOf Tecla_Click
        PnlTeclas.Controls.Add(b)
    End Sub

    Private Sub Tecla_Click(sender As Object, e As EventArgs)
        Dim envia As String = CType(sender, Button).Tag
        If envia = "" Then Close() : Exit Sub
        If Destino IsNot Nothing AndAlso Not Destino.IsDisposed Then Destino.Activate()
        If envia.Length = 1 AndAlso "+^%~(){}[]".Contains(envia) Then envia = "{" & envia & "}"
        SendKeys.SendWait(envia)
    End Sub
End Class
