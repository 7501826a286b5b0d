' Holds the form's per-instance state, builds its controls in the constructor and frees its
' component container on disposal.
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim NotificarVenta As Boolean = False
    Dim Nlimit As Integer = 0
    Private ReadOnly Esther As Prod_listados = New Prod_listados
    Dim Sipalivvoscobro As Boolean = False
    Dim LaTipoMone As Integer = 0
    Dim Sieditar As Boolean = False
    Friend AlertadePagoPrevio As Byte = 0
    Dim deContadoOaCRedito As Boolean = False
    Dim slrow As Integer = 0
    ''' <summary>
    ''' The bound 14 gives 15 slots, indices 0 to 14.
    ''' </summary>
    Dim ElValorMontosDBL(14) As Double
    ''' <summary>
    ''' This array has 16 slots, indices 0 to 15, one more than the Double array above.
    ''' </summary>
    Dim ElValorPagoDetallesSTR() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Dim siAplicaIGTFenpagos As Boolean = False
    Dim MOntoAplicanteIGTF As Double = 0.0
    Dim MetValCredit As Boolean = False
    Dim MetodoFacturaUNooDos As Byte = 0
    Dim PlugDoneExit As Object = False

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before anything
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are freed only on explicit disposal, not from the finalizer, and
            ' only if a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means the base form is still disposed even if freeing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
