' Declares, as one part of a partial Windows Forms form class marked as designer-generated, the
' fields for its labels, tool strip items, menu items and a text box, plus two private state
' values. No code here creates, places or reads these controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of any part of this class attach to these controls' events through
    ''' Handles clauses, and Friend makes the controls reachable from elsewhere in the assembly.
    ''' </summary>
    Friend WithEvents LblLineaSaldoaFavor As Label
    Friend WithEvents lblllamada As Label
    Friend WithEvents PnlIGTF As ToolStrip
    Friend WithEvents ToolStripButton6 As ToolStripDropDownButton
    Friend WithEvents IGTFSobreElMontoTotalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SobrePagoDeterminadoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LblIgtfMUestra As ToolStripLabel
    Friend WithEvents lbltotigtf As ToolStripLabel
    Friend WithEvents piIgtf As ToolStripButton
    Friend WithEvents lblcaligtf As Label
    Friend WithEvents LblHuespedName As Label
    Friend WithEvents LblHUespedci As Label
    Friend WithEvents lbltotalreal As Label
    Friend WithEvents lbltotalarticulos As Label
    Friend WithEvents lbldetcuenta As Label
    Friend WithEvents lblPagadoPrevEDIV As Label
    Friend WithEvents lblPagadoPrevE As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LblAplicableIgtf As Label
    Friend WithEvents FacturarPorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MetodoPrincipalToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MetodoSecundarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TxtRif As TextBox
    Friend WithEvents LblNombreTerceros As Label
    Friend WithEvents LblRifTerceros As Label

    ''' <summary>
    ''' A Byte holds 0 to 255 and starts at 0 until assigned.
    ''' </summary>
    Private SienlaceVpos As Byte
    ''' <summary>
    ''' Starts as False until some code sets it.
    ''' </summary>
    Private BloqueoClienteCambiar As Boolean

End Class
