' Declares, as a designer-marked partial Windows Forms form, the labels, panel, table layout,
' toolbar button and numeric up-down control fields, plus private working fields that start at
' their default values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CheckInOutDone
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any method in the class attach to these controls' events with a
    ''' Handles clause naming the field; assigning a new control to a field moves those handlers to
    ''' it.
    ''' </summary>
    Friend WithEvents Label51 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lblcustomerorHuespedTipe As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents lbldirecc As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbliva As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents lbltotalsaldo1 As Label
    Friend WithEvents lbltotalsaldo1DIV As Label
    Friend WithEvents tlPrint As ToolStripButton
    Friend WithEvents Label17 As Label
    Friend WithEvents lbltelef As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents lblemail As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents ninfantes As NumericUpDown
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblpedido As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents lblStatus As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents lblTasaCambioGeneral As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents lblMonedaFact As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblFechaReserva As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblCtaRestaurant As Label
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator

    ''' <summary>
    ''' This reference field is Nothing until assigned, so calling its members before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim Amor As Funcioncitas_Htl
    ''' <summary>
    ''' Byte holds 0 to 255 and starts at 0; assigning 256 raises OverflowException under Visual
    ''' Basic's default overflow checking.
    ''' </summary>
    Dim PrecioAoB As Byte
    ''' <summary>
    ''' Both fields are Integer because the As clause applies to every name in the list; each starts
    ''' at 0.
    ''' </summary>
    Dim Slrow2, Slrow3 As Integer
    Dim Page1 As Integer
End Class
