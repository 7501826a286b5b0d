' Declares, as part of a designer-marked partial Windows Forms class, the menu items, status-bar
' labels, label and combo box the form reaches through events, plus private integer and short
' state fields.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls' events through a Handles
    ''' clause, and Friend opens them to other code in the assembly.
    ''' </summary>
    Friend WithEvents AplicarExistenciasAlInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuincluirpeso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblMonedaOrden As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Cmborigena As System.Windows.Forms.ComboBox
    Friend WithEvents MnuFileFromFilial As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' One As clause covers all five names, so each is an Integer that starts at zero until
    ''' assigned.
    ''' </summary>
    Private EsMuyNuevo, Slrow, Slrow1, Nclaseexport, Slselect As Integer
    ''' <summary>
    ''' As a Short it only holds values from -32768 to 32767 and starts at zero.
    ''' </summary>
    Private Nsatuscomo As Short
End Class
