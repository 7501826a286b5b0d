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

''' <summary>What a person does on a window, as its events see it, for the tests that drive one.</summary>
Public Module Gestos
    ''' <summary>
    ''' Answers the windows a job opens with the step given for their type, once each time one is
    ''' shown; the step runs from a timer of its own, so the windows it opens are answered too.
    ''' Windows with no step are closed.
    ''' </summary>
    Public Function Pasos(ByVal porVentana As Dictionary(Of String, Action(Of Form))) As Func(Of Form, Boolean)
        Dim enCurso As New HashSet(Of Form)
        Return Function(f As Form)
                   enCurso.RemoveWhere(Function(x) x.IsDisposed OrElse Not x.Visible)
                   If enCurso.Contains(f) Then Return True
                   Dim paso As Action(Of Form) = Nothing
                   If Not porVentana.TryGetValue(f.GetType.Name, paso) Then Return False
                   enCurso.Add(f)
                   Dim reloj As New Timer With {.Interval = 20}
                   AddHandler reloj.Tick, Sub()
                                              reloj.Stop()
                                              paso(f)
                                          End Sub
                   reloj.Start()
                   Return True
               End Function
    End Function

    Private Sub Evento(ByVal c As Control, ByVal metodo As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>A key pressed on a control, as its KeyDown and KeyPress events see it.</summary>
    Public Sub Tecla(ByVal c As Control, ByVal k As Keys)
        Evento(c, "OnKeyDown", New KeyEventArgs(k))
        If k = Keys.Enter Then Evento(c, "OnKeyPress", New KeyPressEventArgs(Chr(13)))
    End Sub

    ''' <summary>A character typed on a control, as its KeyPress event sees it (and leaves it).</summary>
    Public Function Tecla(ByVal c As Control, ByVal k As Char) As KeyPressEventArgs
        Dim e As New KeyPressEventArgs(k)
        Evento(c, "OnKeyPress", e)
        Return e
    End Function

    ''' <summary>A click on a control that has no button of its own (a label, a grid).</summary>
    Public Sub Clic(ByVal c As Control)
        Evento(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Focus coming into a control (a tab page), as its Enter event sees it.</summary>
    Public Sub Entrar(ByVal c As Control)
        Evento(c, "OnEnter", EventArgs.Empty)
    End Sub

    ''' <summary>Makes the grid row whose given column holds valor the current one.</summary>
    Public Sub Fila(ByVal g As DataGridView, ByVal columna As Object, ByVal valor As String)
        Dim r As DataGridViewRow = g.Rows.Cast(Of DataGridViewRow)().First(Function(x) CStr(x.Cells(columna).Value) = valor)
        g.CurrentCell = r.Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
    End Sub
End Module
