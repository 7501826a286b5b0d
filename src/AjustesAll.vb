' Part of the partial Windows Forms class AjustesAll. It declares the form's WithEvents control
' fields, so a Handles clause in any part of the class can bind to their events. It also declares
' plain integer and boolean fields that every part of the class shares. The MySQL Imports apply
' only to this file.
Imports MySql.Data.MySqlClient
Imports MySql.Data
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the export drop-down button. Its two menu items are separate WithEvents fields, so
    ''' each can have its own Click handler.
    ''' </summary>
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExportarListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LbltotalsalidasX As System.Windows.Forms.Label
    Friend WithEvents Lbltotalentradasx As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lbltentradas As System.Windows.Forms.Label
    Friend WithEvents lbltotalsalidas As System.Windows.Forms.Label
    Friend WithEvents lbltsalidas As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lbltottalentradas As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the import drop-down button, set up the same way, with its two menu items as
    ''' separate fields.
    ''' </summary>
    Friend WithEvents tlimportar As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MedianteListadoDeProductosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedianteCódigoQRDeBalanzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPorcentualAjusteHecho As System.Windows.Forms.Label

    ''' <summary>
    ''' Because these fields are declared with Dim, they are Private. They start at 0 or False until
    ''' code assigns them.
    ''' </summary>
    Dim slrow1, slrow2 As Integer
    Dim ItemsImpresos, maximoTotal, page1 As Integer
    Dim LOCAL_SUB As Boolean
    Dim informarviejaversion As Boolean
End Class
