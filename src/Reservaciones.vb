' Holds this form's shared state: three row indexes, a counter, a page number, a changed flag and
' two helper objects made with each form.
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Reservaciones
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private Slrow As Integer
    Private Slrow1 As Integer
    Private Slrow4 As Integer
    Dim Toacc As Integer
    ''' <summary>
    ''' Field initializers create these helpers once per form instance.
    ''' </summary>
    Dim Esther As New Prod_listados
    Dim Amor As New Funcioncitas_Htl
    Dim Page1 As Integer
    Dim Iscambiado As Boolean

End Class
