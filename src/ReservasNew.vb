' Designer-side part of the ReservasNew form; it declares the form's labels, toolbar and menu
' items and an infant-count spinner as WithEvents members, plus three private integer fields
' shared across the partial class.
Imports MySql.Data.MySqlClient
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Web.Script

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ReservasNew
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of the partial class attach to these controls' events through a
    ''' Handles clause.
    ''' </summary>
    Friend WithEvents LblJuridico As Label
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents lblCtaNroSelect As ToolStripLabel
    Friend WithEvents ninfantes As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents lblpedido As Label
    Friend WithEvents TlFacturar As ToolStripDropDownButton
    Friend WithEvents FacturarCuentaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FacturarAdelantoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tlPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator

#Region "Variables"
    ''' <summary>
    ''' A class-level Dim makes these private to ReservasNew, yet visible to every part of the
    ''' partial class; each starts at 0.
    ''' </summary>
    Dim Slrow1 As Integer
    Dim ItemsImpresos As Integer
    Dim MaximoTotal As Integer
#End Region

End Class
