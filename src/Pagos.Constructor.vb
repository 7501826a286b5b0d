Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Private Nlimit As Integer = 0
    Dim Esther As New Prod_listados
    Private Sipalivvoscobro As Boolean = False
    Private LaTipoMone As Integer = 0
    Friend AlertadePagoPrevio As Byte = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when called from the finalizer, or when the designer created no components and
        ' components is still Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always runs, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

End Class
