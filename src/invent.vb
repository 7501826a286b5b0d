' Designer-generated part of a Windows Forms form that declares its menu items, toolbar labels,
' buttons and separators, two date pickers, a combo box and labels, along with private integer
' fields. Each control is declared WithEvents, so Handles clauses can bind directly to its events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents SoloEntradasYSalidasRealesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents lblTipoReporte As ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents tlprt1 As ToolStripButton
    Friend WithEvents tlexport As ToolStripButton
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    ''' <summary>
    ''' datePeriodoDesde and datePeriodoHasta are independent pickers, and these declarations set no
    ''' ordering rule between them.
    ''' </summary>
    Friend WithEvents datePeriodoDesde As DateTimePicker
    Friend WithEvents Label21 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents datePeriodoHasta As DateTimePicker
    Friend WithEvents cmbClasificaDish As ComboBox
    Friend WithEvents Label14 As Label

    ''' <summary>
    ''' Visual Basic initializes these Integer fields to zero when the form is constructed, so each
    ''' starts at zero until code assigns it.
    ''' </summary>
    Private Esnuevo As Integer
    Private ItemsImpresos As Integer
    Private maximoTotal As Integer
    Private page1 As Integer
    Private micombo As Integer
    Private slrow As Integer
End Class
