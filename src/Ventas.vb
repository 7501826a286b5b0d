' Part of the ventas Windows Forms form, declaring its labels, toolbar items and form-level
' working fields. The fields have no initializers, so numbers start at zero and buttons at Nothing
' until code assigns them.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Threading
Imports System.Math
Imports System.Drawing.Printing
Imports TfhkaNet.IF
Imports TfhkaNet.IF.VE
Imports DevPrSer
Imports OnzPrt
Imports Printing
Imports Vmax.WinCom.Ve

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls, and rebinds them
    ''' whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents LblRenglon As System.Windows.Forms.Label
    Friend WithEvents lblMarcadaParaCerrar As System.Windows.Forms.Label
    Friend WithEvents LblMesname As System.Windows.Forms.Label
    Friend WithEvents lblidDisc As System.Windows.Forms.Label
    Friend WithEvents TlPriori As System.Windows.Forms.ToolStripButton
    Friend WithEvents LblTasaMain As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LblVtasades As System.Windows.Forms.ToolStripLabel

    Dim TipoButtonA As Button 'boton temporal usado para clonacion
    Dim TipoButtonB As Button 'boton temporal usado en area B
    Dim slrow As Integer
    ''' <summary>
    ''' Short holds only -32768 to 32767, unlike the Integer fields around it.
    ''' </summary>
    Dim elan As Short
    Dim ola As Integer
    ''' <summary>
    ''' The five price fields start at 0.0 and, as Doubles, keep fractional amounts.
    ''' </summary>
    Dim IPrecio1 As Double
    Dim IPrecio2 As Double
    Dim IPrecio3 As Double
    Dim IPrecio4 As Double
    Dim IPrecio5 As Double
    Dim CostoContornos As Double
    Dim Cuentaestoy As Integer
    Dim Lacostra As Integer
    Dim detch As Integer
End Class
