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

    ''' <summary>A double click on a control (a list, a grid), as its DoubleClick event sees it.</summary>
    Public Sub DobleClic(ByVal c As Control)
        Evento(c, "OnDoubleClick", EventArgs.Empty)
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

    ''' <summary>
    ''' Types a value into a cell of the grid's current row as a person does: edit, type, leave.
    ''' </summary>
    Public Sub Escribir(ByVal grid As DataGridView, ByVal columna As String, ByVal valor As String)
        grid.CurrentCell = grid.CurrentRow.Cells(columna)
        grid.BeginEdit(True)
        grid.EditingControl.Text = valor
        grid.EndEdit()
    End Sub

    ''' <summary>The permission prompt answered with the user and the password given.</summary>
    Public Sub Identificarse(ByVal p As Password, ByVal usuario As String, Optional ByVal contrasena As String = "x")
        p.cmbusuario.Text = usuario
        p.txtclave.Text = contrasena
        p.BtnYes.PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the window when it is the permission prompt, with the test's user given (its
    ''' password x); False for any other window.
    ''' </summary>
    Public Function Clave(ByVal f As Form, ByVal usuario As String) As Boolean
        Dim p As Password = TryCast(f, Password)
        If p Is Nothing Then Return False
        Identificarse(p, usuario)
        Return True
    End Function

    ''' <summary>
    ''' Answers the program's text prompt (InputBox) with texto and its accept button.
    ''' </summary>
    Public Function Responder(ByVal texto As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If f.AcceptButton Is Nothing Then Return False
                   Dim caja As TextBox = Controles(f).OfType(Of TextBox)().FirstOrDefault()
                   If caja Is Nothing Then Return False
                   caja.Text = texto
                   f.AcceptButton.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>The controls inside c, at every depth.</summary>
    Public Function Controles(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function

    ''' <summary>
    ''' Answers each open-file dialog with the next file of rutas, typed into its file name box.
    ''' </summary>
    Public Function ElegirArchivo(ByVal rutas As Queue(Of String)) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If Not f.GetType().FullName.StartsWith("System.Windows.Forms.CommonDialog") Then Return False
                   Dim nombre As ComboBox = Controles(f).Where(Function(h) h.GetType() Is GetType(ComboBox) AndAlso h.Text = "").Cast(Of ComboBox)().First()
                   nombre.Text = rutas.Dequeue()
                   f.AcceptButton.PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' The rows of the listing that the print preview of ImprimirListado shows.
    ''' </summary>
    Public Function ListadoMostrado(ByVal titulo As String) As DataTable
        Dim vista As PrintPreviewDialog = Application.OpenForms.OfType(Of PrintPreviewDialog)().First(Function(f) f.Text = titulo)
        Dim listado As Object = DibujoDePaginas(vista.Document).GetInvocationList().First().Target
        Return CType(listado.GetType().GetField("tabla", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(listado), DataTable)
    End Function

    ''' <summary>What draws the pages of a print document: the handlers of its PrintPage event.</summary>
    Public Function DibujoDePaginas(ByVal doc As Drawing.Printing.PrintDocument) As [Delegate]
        Dim evento As FieldInfo = GetType(Drawing.Printing.PrintDocument).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).First(Function(c) GetType(Drawing.Printing.PrintPageEventHandler).IsAssignableFrom(c.FieldType))
        Return CType(evento.GetValue(doc), [Delegate])
    End Function

    ''' <summary>On a place's sale window, the product searched and its quantity entered.</summary>
    Public Sub Pedir(ByVal v As ventas, ByVal codigo As String, ByVal cantidad As String)
        If Not v.EscogerCantidadToolStripMenuItem.Checked Then v.EscogerCantidadToolStripMenuItem.PerformClick()
        v.txtsearch.Text = codigo
        v.EjecutarTxtSearckProcess()
        v.txtcant.Text = cantidad
        Tecla(v.txtcant, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Opens the restaurant from the main window's menu and takes the place whose button shows
    ''' numero: the table, or with barra the bar's (the last button with that number), with d
    ''' answering the windows it opens. The restaurant window is closed afterwards.
    ''' </summary>
    Public Sub AbrirMesa(ByVal d As Dialogos, ByVal numero As String, Optional ByVal barra As Boolean = False)
        Dim rest As Restaurantset = Ventanas.Restaurantset
        Try
            d.Ejecutar(Sub()
                           Ventanas.Main.RestaurantToolStripMenuItem.PerformClick()
                           Dim botones As IEnumerable(Of Button) = rest.Panel2.Controls.OfType(Of Button)().Where(Function(b) b.Text = numero)
                           Dim boton As Button = If(barra, botones.Last(), botones.First())
                           boton.PerformClick()
                       End Sub)
        Finally
            rest.Close()
        End Try
    End Sub
End Module

''' <summary>The program's windows, as the tests find them and leave them.</summary>
Public Module VentanasDelPrograma
    ''' <summary>
    ''' The program's own instances of its windows, the ones its code reaches as Main, Bancos...
    ''' </summary>
    Friend ReadOnly Property Ventanas As Hotel.My.MyProject.MyForms
        Get
            Return Hotel.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The one window of type T open inside the main window.</summary>
    Public Function Abierta(Of T As Form)() As T
        Return Ventanas.Main.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Shows the main window, as the program runs with it shown and the jobs' windows open inside
    ''' it, with the message boxes its showing opens answered. True when it was hidden until now.
    ''' </summary>
    Public Function MostrarMain() As Boolean
        If Ventanas.Main.Visible Then Return False
        Call New Dialogos().Ejecutar(Sub() Ventanas.Main.Show())
        Return True
    End Function

    ''' <summary>
    ''' Closes and disposes every open window but the main one; with hijas also the windows kept
    ''' inside the main one, and with instancias also the program's instances of its windows that
    ''' were closed but stay until disposed.
    ''' </summary>
    Public Sub CerrarVentanas(Optional ByVal hijas As Boolean = False, Optional ByVal instancias As Boolean = False)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot Ventanas.Main Then f.Close() : f.Dispose()
        Next
        If hijas Then
            For Each f As Form In Ventanas.Main.MdiChildren
                f.Close() : f.Dispose()
            Next
        End If
        If instancias Then
            For Each campo As FieldInfo In GetType(Hotel.My.MyProject.MyForms).GetFields(BindingFlags.Instance Or BindingFlags.Public)
                Dim f As Form = TryCast(campo.GetValue(Ventanas), Form)
                If f IsNot Nothing AndAlso f IsNot Ventanas.Main AndAlso Not f.IsDisposed Then f.Dispose()
            Next
        End If
    End Sub
End Module
