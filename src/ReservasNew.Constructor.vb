' Builds the form's designer controls when it is constructed, and on disposal releases the
' designer component container before the base form's own cleanup.
Imports MySql.Data.MySqlClient
Partial Public Class ReservasNew
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms

    Dim IsnEwOrEdit As Byte = 0
    Dim Amor As New Funcioncitas_Htl()
    Dim EditandoPrecioN As Boolean = False
    Dim PrecioAoB As Byte = 0

    Dim selectedI As Integer = 0
    Dim slrow2 As Integer = 0
    Dim page1 As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, base form cleanup still runs even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
