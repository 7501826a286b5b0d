' Declares the scanpalm form's WithEvents controls and four form-level integer counters: tool
' strip labels, separators and buttons, result grids, and a history grid with its own tool strip
' on a tab page.
Imports MsgBox_sistem.msgbox
Imports System.Media
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    ''' <summary>
    ''' WithEvents lets a method with a Handles clause on one of these fields receive that control's
    ''' events; assigning a different control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblrescnt As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lbltotalres1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblresultar As System.Windows.Forms.ToolStripLabel
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents db2 As System.Windows.Forms.DataGridView
    Friend WithEvents dbresult As System.Windows.Forms.DataGridView
    Friend WithEvents lbltexisrest As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblnfilet As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dbhistorico As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblnamehist As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlmostrarhis As System.Windows.Forms.ToolStripButton
    Friend WithEvents EliminarLosArchivosDeRecolectaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, and as Integers they start at 0
    ''' in each new instance.
    ''' </summary>
    Dim cory As Integer
    Dim corx As Integer

    ''' <summary>
    ''' These counters belong to the form instance, so a value one method leaves stays visible to
    ''' the next call until something resets it.
    ''' </summary>
    Dim itemsActuales As Integer
    Dim maxItems As Integer
    Dim ItemsImpresos As Integer
    Dim maximoTotal As Integer
End Class
