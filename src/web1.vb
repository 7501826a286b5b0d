''' <summary>
''' HTML viewer for the reports, notices and help pages that the program writes as files: the
''' caller sets the title, calls EsconderBarra and navigates wbro1 to the file or address. The
''' address is shown in the bar, and the page can be printed or opened in the system's browser
''' (where the WebBrowser control has no engine to show it, the file is still there).
''' </summary>
Public Class web1

    ''' <summary>
    ''' The browser control, which also keeps the last address it was sent to, so the bar shows it
    ''' and can open it elsewhere even where the control raises no navigation events.
    ''' </summary>
    Friend Class NavegadorHtml
        Inherits System.Windows.Forms.WebBrowser
        Friend Direccion As String = ""

        Friend Shadows Sub Navigate(ByVal urlString As String)
            Direccion = urlString
            Dim f As web1 = TryCast(Me.FindForm(), web1)
            If f IsNot Nothing Then f.lbldireccion.Text = urlString
            MyBase.Navigate(urlString)
        End Sub
    End Class

    ''' <summary>
    ''' True hides the tool bar, False shows it.
    ''' </summary>
    Friend Sub EsconderBarra(ByVal ocultar As Boolean)
        ToolStrip1.Visible = Not ocultar
    End Sub

    Private Sub wbro1_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles wbro1.Navigating
        If e.Url IsNot Nothing Then lbldireccion.Text = e.Url.ToString
    End Sub

    Private Sub wbro1_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles wbro1.Navigated
        If e.Url IsNot Nothing Then lbldireccion.Text = e.Url.ToString
    End Sub

    Private Sub tlatras_Click(sender As Object, e As EventArgs) Handles tlatras.Click
        If wbro1.CanGoBack Then wbro1.GoBack()
    End Sub

    Private Sub tladelante_Click(sender As Object, e As EventArgs) Handles tladelante.Click
        If wbro1.CanGoForward Then wbro1.GoForward()
    End Sub

    Private Sub tlimprimir_Click(sender As Object, e As EventArgs) Handles tlimprimir.Click
        Try
            wbro1.ShowPrintDialog()
        Catch ex As Exception
            MsgBox("¡No se pudo imprimir la página!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub tlnavegador_Click(sender As Object, e As EventArgs) Handles tlnavegador.Click
        Dim direccion As String = If(wbro1.Url IsNot Nothing, wbro1.Url.ToString, wbro1.Direccion)
        If direccion = "" Then Exit Sub
        Try
            Process.Start(direccion)
        Catch ex As Exception
            MsgBox("¡No se pudo abrir " & direccion & "!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub tlsalir_Click(sender As Object, e As EventArgs) Handles tlsalir.Click
        Me.Close()
    End Sub
End Class
