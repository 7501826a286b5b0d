Partial Class iServicios
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Dim imprimedoc As New System.Drawing.Printing.PrintDocument
    Private dbtemp As New DataGridView
    Dim imagenfiles As New System.Text.StringBuilder()
    Dim ultimocosto As Double = 0

End Class
