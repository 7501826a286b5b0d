Imports System.Reflection

''' <summary>
''' Answers the modal windows that a job opens while a test drives it, as a person would: a message
''' box gets its default button (or the answer the test sets in Respuesta), any other modal window
''' goes to the test's OtraVentana (which returns True when it answered it), else it is closed.
''' The text of every message box is kept in Mensajes.
''' </summary>
Public Class Dialogos
    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.None
    Public OtraVentana As Func(Of Form, Boolean)

    Public Sub Ejecutar(ByVal accion As Action)
        Dim reloj As New Timer With {.Interval = 50}
        AddHandler reloj.Tick, AddressOf Revisar
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Stop()
            reloj.Dispose()
        End Try
    End Sub

    Private Sub Revisar(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim texto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If texto IsNot Nothing Then
                Mensajes.Add(CStr(texto.GetValue(f)))
                If Respuesta <> DialogResult.None Then
                    f.DialogResult = Respuesta
                Else
                    f.AcceptButton.PerformClick()
                End If
            ElseIf OtraVentana Is Nothing OrElse Not OtraVentana(f) Then
                f.Close()
            End If
        Next
    End Sub
End Class
